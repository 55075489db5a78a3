' Represents a named weekday, with an id and a name, and reaches the Day records tied to it
' through DayFacade using a "[WeekDayID]=" filter. Days and OrderDaysBy query and store the result
' in m_DayProxy. RemoveAllDays and UpdateAllDays walk that stored list, so they depend on an
' earlier query or an assignment. Save, Delete and Update only raise events.
Option Strict On
Imports System
Imports System.Text
Imports System.Text.RegularExpressions
Imports System.Collections.Generic
Imports System.Data.SqlClient
Imports System.Data.SqlTypes

Imports Common.Business
Imports Database

Namespace Common.Business

#Region " WeekDay "
	
	''' <summary>
	''' WeekDay Base Class.
	''' </summary>
	<Serializable()> _
	Public Class WeekDay
		
#Region " Member Variables "
		
		''' <summary>
		''' Defaults to -1, and the name to "--", until a constructor or setter assigns values.
		''' </summary>
		Private m_WeekDayID As Int32 = -1
		Private m_Name As String = "--"
		
		''' <summary>
		''' Empty after construction. It holds the last fetched or assigned Day list.
		''' </summary>
		Private m_DayProxy As List(Of Day) = Nothing
		
#End Region
		
#Region " Constructors "
		
		Public Sub New()
			
			InitializeClass()
			m_DayProxy = New List(Of Day)()
			
		End Sub
		
		
		Public Sub New (ByVal WeekDayID As Int32, ByVal Name As String)
			
			m_WeekDayID = WeekDayID
			m_Name = Name
			m_DayProxy = New List(Of Day)()
			
		End Sub
		
		Public Sub New(ByVal row As Schema.WeekDayRow)
			
			m_WeekDayID = row.WeekDayID
			m_Name = row.Name
			m_DayProxy = New List(Of Day)()
			
		End Sub
		
#End Region
		
#Region " Public Properties "
		
		Public Property WeekDayID() As Int32
			Get
				Return m_WeekDayID
			End Get
			Set(ByVal Value As Int32)
				m_WeekDayID = Value
			End Set
		End Property
		
		Public Property Name() As String
			Get
				Return m_Name
			End Get
			Set(ByVal Value As String)
				m_Name = Value
			End Set
		End Property
		
		''' <summary>
		''' Gets a generic List of  objects matching this object.
		''' </summary>
		''' <value>List(Of Day)</value>
		''' <returns>A generic list of Day objects.</returns>
		Public Property Days() As List(Of Day)
			Get
				Dim f As New DayFacade()
				Dim where As String = "[WeekDayID]=" + m_WeekDayID.ToString()
				' Unlike Week.Days, this filters on the WeekDayID column. Each read requeries and
				' overwrites the cache.
				m_DayProxy = f.GetDayListWhere(where)
				Return m_DayProxy
			End Get
			Set(ByVal value As List(Of Day))
				m_DayProxy = value
			End Set
		End Property
		
#End Region
		
#Region " Event Interface "
		
		Public Event Create As WeekDayEventHandler
		Public Event Remove As WeekDayEventHandler
		Public Event Edit As WeekDayEventHandler
		
#End Region
		
#Region " Public Methods "
		
		Private Sub InitializeClass()
			
		End Sub
		
		''' <summary>
		''' Gets a generic List of  objects matching this object.
		''' </summary>
		''' <param name="ColumnName">String</param>
		''' <param name="ASC">String</param>
		''' <value>List(Of Day)</value>
		''' <returns>A generic list of Day objects.</returns>
		Public Function OrderDaysBy(ByVal ColumnName As String, ByVal ASC As String) As List(Of Day)
			Dim f As New DayFacade()
			Dim where As String = ""
			' An invalid or Nothing column name falls back to "[WeekDayID]".
			If Not Regex.IsMatch(If(ColumnName, ""), "^(\[[^\]]+\]|\w+)$") Then ColumnName = "[WeekDayID]"
			If Not Regex.IsMatch(If(ASC, ""), "^\s*(ASC|DESC)?\s*$", RegexOptions.IgnoreCase) Then ASC = ""
			' With id 2, column "DayID" and "" this gives "[WeekDayID]=2 ORDER BY DayID " with a
			' trailing space.
			where = "[WeekDayID]=" + m_WeekDayID.ToString() + " ORDER BY " + ColumnName + " " + ASC
			m_DayProxy = f.GetDayListWhere(where)
			Return m_DayProxy
		End Function
		
		Public Sub Save()
			
			' Nothing is saved unless a Create handler is attached.
			RaiseEvent Create(Me, New WeekDayEventArgs(Me))
			
		End Sub
		
		Public Sub [Delete]()
			
			RaiseEvent Remove(Me, New WeekDayEventArgs(Me))
			
		End Sub
		
		Public Sub Update()
			
			RaiseEvent Edit(Me, New WeekDayEventArgs(Me))
			
		End Sub
		
#Region " Day Methods "
		
		''' <summary>
		''' Creates a new Day
		''' </summary>
		''' <param name="e">DayEventArgs</param>
		Public Sub CreateDay(ByVal sender As Object, ByVal e As DayEventArgs)
			
			Dim f As New DayFacade()
			f.InsertDay(e.Day)
			
		End Sub		
		
		''' <summary>
		''' Removes a Day
		''' </summary>
		''' <param name="o">Day</param>
		Public Sub RemoveDay(ByVal o As Day)
			
			Dim f As New DayFacade()
			' Deletion is by DayID only. Other fields of the Day are ignored.
			f.DeleteDay(o.DayID)
			
		End Sub
		
		''' <summary>
		''' Removes all Days
		''' </summary>
		Public Sub RemoveAllDays()
			
			' Acts only on the cached list, so read Days or call OrderDaysBy first to target the
			' current rows.
			m_DayProxy.ForEach(AddressOf RemoveDay)
			
		End Sub
		
		''' <summary>
		''' Updates a Day
		''' </summary>
		''' <param name="o">Day</param>
		Public Sub UpdateDay(ByVal o As Day)
			
			Dim f As New DayFacade()
			f.UpdateDay(o)
			
		End Sub
		
		''' <summary>
		''' Updates all Days
		''' </summary>
		Public Sub UpdateAllDays()
			
			m_DayProxy.ForEach(AddressOf UpdateDay)
			
		End Sub
		
#End Region
		
		Public Overrides Function ToString() As String
			
			Try
				
				Dim sb As New StringBuilder()
				sb.Append("WeekDayID=" & WeekDayID.ToString() & "::")
				' A Nothing Name throws inside the Try, so the method returns "".
				sb.Append("Name=" & Name.ToString() & "::")
				Return sb.ToString()
				
			Catch ex As Exception
				
				Return ""
				
			End Try
			
		End Function
		
#End Region
		
	End Class

#End Region 'WeekDay

End Namespace
