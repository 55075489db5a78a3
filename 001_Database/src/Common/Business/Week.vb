' Represents a week with a name and start and end dates, and reaches its Day records through
' DayFacade using a "[WeekID]=" filter. Days and OrderDaysBy each run a query and store the result
' in m_DayProxy. RemoveAllDays and UpdateAllDays act only on that stored list, so a query or the
' Days setter must come first. Save, Delete and Update just raise events carrying this Week.
' CreateDay, RemoveDay and UpdateDay call the facade directly.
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

#Region " Week "
	
	''' <summary>
	''' Week Base Class.
	''' </summary>
	<Serializable()> _
	Public Class Week
		
#Region " Member Variables "
		
		''' <summary>
		''' The id defaults to -1 and the name to "--". Both dates default to the same fixed date
		''' literal until set.
		''' </summary>
		Private m_WeekID As Int32 = -1
		Private m_EndDate As DateTime = #1/1/2007#
		Private m_Name As String = "--"
		Private m_StartDate As DateTime = #1/1/2007#
		
		''' <summary>
		''' Replaced by an empty list in every constructor. It afterwards holds the last Days or
		''' OrderDaysBy result, or the list given to the setter.
		''' </summary>
		Private m_DayProxy As List(Of Day) = Nothing
		
#End Region
		
#Region " Constructors "
		
		Public Sub New()
			
			InitializeClass()
			m_DayProxy = New List(Of Day)()
			
		End Sub
		
		
		Public Sub New (ByVal WeekID As Int32, ByVal EndDate As DateTime, ByVal Name As String, ByVal StartDate As DateTime)
			
			m_WeekID = WeekID
			m_EndDate = EndDate
			m_Name = Name
			m_StartDate = StartDate
			m_DayProxy = New List(Of Day)()
			
		End Sub
		
		Public Sub New(ByVal row As Schema.WeekRow)
			
			m_WeekID = row.WeekID
			m_EndDate = row.EndDate
			m_Name = row.Name
			m_StartDate = row.StartDate
			m_DayProxy = New List(Of Day)()
			
		End Sub
		
#End Region
		
#Region " Public Properties "
		
		Public Property WeekID() As Int32
			Get
				Return m_WeekID
			End Get
			Set(ByVal Value As Int32)
				m_WeekID = Value
			End Set
		End Property
		
		Public Property EndDate() As DateTime
			Get
				Return m_EndDate
			End Get
			Set(ByVal Value As DateTime)
				m_EndDate = Value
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
		
		Public Property StartDate() As DateTime
			Get
				Return m_StartDate
			End Get
			Set(ByVal Value As DateTime)
				m_StartDate = Value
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
				Dim where As String = "[WeekID]=" + m_WeekID.ToString()
				' Every read runs a fresh query and replaces the cached list.
				m_DayProxy = f.GetDayListWhere(where)
				Return m_DayProxy
			End Get
			Set(ByVal value As List(Of Day))
				' Assigning a list here changes which days the bulk methods touch, without
				' querying.
				m_DayProxy = value
			End Set
		End Property
		
#End Region
		
#Region " Event Interface "
		
		Public Event Create As WeekEventHandler
		Public Event Remove As WeekEventHandler
		Public Event Edit As WeekEventHandler
		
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
			' A column that is not one bracketed name or one word-character run, including
			' Nothing, becomes "[WeekID]".
			If Not Regex.IsMatch(If(ColumnName, ""), "^(\[[^\]]+\]|\w+)$") Then ColumnName = "[WeekID]"
			' Any sort text other than blank, ASC or DESC, in any case, is dropped to "".
			If Not Regex.IsMatch(If(ASC, ""), "^\s*(ASC|DESC)?\s*$", RegexOptions.IgnoreCase) Then ASC = ""
			' For example, id 7 with "[Name]" and "ASC" gives "[WeekID]=7 ORDER BY [Name] ASC".
			where = "[WeekID]=" + m_WeekID.ToString() + " ORDER BY " + ColumnName + " " + ASC
			m_DayProxy = f.GetDayListWhere(where)
			Return m_DayProxy
		End Function
		
		Public Sub Save()
			
			' Nothing is saved unless a handler is attached to Create.
			RaiseEvent Create(Me, New WeekEventArgs(Me))
			
		End Sub
		
		Public Sub [Delete]()
			
			RaiseEvent Remove(Me, New WeekEventArgs(Me))
			
		End Sub
		
		Public Sub Update()
			
			RaiseEvent Edit(Me, New WeekEventArgs(Me))
			
		End Sub
		
#Region " Day Methods "
		
		''' <summary>
		''' Creates a new Day
		''' </summary>
		''' <param name="e">DayEventArgs</param>
		Public Sub CreateDay(ByVal sender As Object, ByVal e As DayEventArgs)
			
			Dim f As New DayFacade()
			' Inserts the Day carried inside the event args. The sender is not used.
			f.InsertDay(e.Day)
			
		End Sub		
		
		''' <summary>
		''' Removes a Day
		''' </summary>
		''' <param name="o">Day</param>
		Public Sub RemoveDay(ByVal o As Day)
			
			Dim f As New DayFacade()
			f.DeleteDay(o.DayID)
			
		End Sub
		
		''' <summary>
		''' Removes all Days
		''' </summary>
		Public Sub RemoveAllDays()
			
			' Deletes by DayID for each Day in the cached list only, so an empty or stale cache
			' deletes nothing or deletes old rows.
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
			
			' Pushes every cached Day to the facade's UpdateDay, one call per item.
			m_DayProxy.ForEach(AddressOf UpdateDay)
			
		End Sub
		
#End Region
		
		Public Overrides Function ToString() As String
			
			Try
				
				Dim sb As New StringBuilder()
				sb.Append("WeekID=" & WeekID.ToString() & "::")
				' Dates print in the current culture's default format, so the output differs
				' between machines.
				sb.Append("EndDate=" & EndDate.ToString() & "::")
				sb.Append("Name=" & Name.ToString() & "::")
				sb.Append("StartDate=" & StartDate.ToString() & "::")
				Return sb.ToString()
				
			Catch ex As Exception
				
				Return ""
				
			End Try
			
		End Function
		
#End Region
		
	End Class

#End Region 'Week

End Namespace
