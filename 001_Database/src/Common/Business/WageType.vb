' Represents a wage category with an id, a name and a description, and reaches the Wage records
' that point to it through WageFacade. Wages and OrderWagesBy each query with a "[WageTypeID]="
' filter and store the result in m_WageProxy. The bulk RemoveAllWages and UpdateAllWages methods
' then walk that stored list, so one of the queries, or the Wages setter, has to run first. Save,
' Delete and Update only raise events. CreateWage, RemoveWage and UpdateWage call the facade
' directly.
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

#Region " WageType "
	
	''' <summary>
	''' WageType Base Class.
	''' </summary>
	<Serializable()> _
	Public Class WageType
		
#Region " Member Variables "
		
		''' <summary>
		''' Defaults to -1, and then "--" for the text fields, until a constructor or setter assigns
		''' real values.
		''' </summary>
		Private m_WageTypeID As Int32 = -1
		Private m_Description As String = "--"
		Private m_Name As String = "--"
		
		''' <summary>
		''' The last list fetched or assigned. Every constructor replaces the initial Nothing with
		''' an empty list, so the bulk methods never see Nothing unless the setter is given Nothing.
		''' </summary>
		Private m_WageProxy As List(Of Wage) = Nothing
		
#End Region
		
#Region " Constructors "
		
		Public Sub New()
			
			InitializeClass()
			m_WageProxy = New List(Of Wage)()
			
		End Sub
		
		
		Public Sub New (ByVal WageTypeID As Int32, ByVal Description As String, ByVal Name As String)
			
			m_WageTypeID = WageTypeID
			m_Description = Description
			m_Name = Name
			m_WageProxy = New List(Of Wage)()
			
		End Sub
		
		Public Sub New(ByVal row As Schema.WageTypeRow)
			
			m_WageTypeID = row.WageTypeID
			m_Description = row.Description
			m_Name = row.Name
			m_WageProxy = New List(Of Wage)()
			
		End Sub
		
#End Region
		
#Region " Public Properties "
		
		Public Property WageTypeID() As Int32
			Get
				Return m_WageTypeID
			End Get
			Set(ByVal Value As Int32)
				m_WageTypeID = Value
			End Set
		End Property
		
		Public Property Description() As String
			Get
				Return m_Description
			End Get
			Set(ByVal Value As String)
				m_Description = Value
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
		''' <value>List(Of Wage)</value>
		''' <returns>A generic list of Wage objects.</returns>
		Public Property Wages() As List(Of Wage)
			Get
				' Queries again on every read, with no caching, and overwrites m_WageProxy with
				' the result.
				Dim f As New WageFacade()
				Dim where As String = "[WageTypeID]=" + m_WageTypeID.ToString()
				m_WageProxy = f.GetWageListWhere(where)
				Return m_WageProxy
			End Get
			Set(ByVal value As List(Of Wage))
				' Lets a caller supply the list that RemoveAllWages and UpdateAllWages will walk,
				' without a query.
				m_WageProxy = value
			End Set
		End Property
		
#End Region
		
#Region " Event Interface "
		
		Public Event Create As WageTypeEventHandler
		Public Event Remove As WageTypeEventHandler
		Public Event Edit As WageTypeEventHandler
		
#End Region
		
#Region " Public Methods "
		
		Private Sub InitializeClass()
			
		End Sub
		
		''' <summary>
		''' Gets a generic List of  objects matching this object.
		''' </summary>
		''' <param name="ColumnName">String</param>
		''' <param name="ASC">String</param>
		''' <value>List(Of Wage)</value>
		''' <returns>A generic list of Wage objects.</returns>
		Public Function OrderWagesBy(ByVal ColumnName As String, ByVal ASC As String) As List(Of Wage)
			Dim f As New WageFacade()
			Dim where As String = ""
			' Accepts only a single bracketed name or a run of word characters. Anything else,
			' including Nothing or an empty string, falls back to "[WageTypeID]". For example,
			' "Value" passes, while "Value, Name" is replaced.
			If Not Regex.IsMatch(If(ColumnName, ""), "^(\[[^\]]+\]|\w+)$") Then ColumnName = "[WageTypeID]"
			' Only blank, ASC or DESC, in any case and with surrounding spaces, is kept. Other
			' text becomes "".
			If Not Regex.IsMatch(If(ASC, ""), "^\s*(ASC|DESC)?\s*$", RegexOptions.IgnoreCase) Then ASC = ""
			' With id 3, column "Value" and "desc", this gives "[WageTypeID]=3 ORDER BY Value
			' desc".
			where = "[WageTypeID]=" + m_WageTypeID.ToString() + " ORDER BY " + ColumnName + " " + ASC
			m_WageProxy = f.GetWageListWhere(where)
			Return m_WageProxy
		End Function
		
		Public Sub Save()
			
			RaiseEvent Create(Me, New WageTypeEventArgs(Me))
			
		End Sub
		
		Public Sub [Delete]()
			
			RaiseEvent Remove(Me, New WageTypeEventArgs(Me))
			
		End Sub
		
		Public Sub Update()
			
			RaiseEvent Edit(Me, New WageTypeEventArgs(Me))
			
		End Sub
		
#Region " Wage Methods "
		
		''' <summary>
		''' Creates a new Wage
		''' </summary>
		''' <param name="e">WageEventArgs</param>
		Public Sub CreateWage(ByVal sender As Object, ByVal e As WageEventArgs)
			
			' Inserts e.Wage, which is the instance that Wage.Save packs into its WageEventArgs.
			Dim f As New WageFacade()
			f.InsertWage(e.Wage)
			
		End Sub		
		
		''' <summary>
		''' Removes a Wage
		''' </summary>
		''' <param name="o">Wage</param>
		Public Sub RemoveWage(ByVal o As Wage)
			
			Dim f As New WageFacade()
			f.DeleteWage(o.WageID)
			
		End Sub
		
		''' <summary>
		''' Removes all Wages
		''' </summary>
		Public Sub RemoveAllWages()
			
			' Walks only the cached list. Right after construction that list is empty and nothing
			' is deleted.
			m_WageProxy.ForEach(AddressOf RemoveWage)
			
		End Sub
		
		''' <summary>
		''' Updates a Wage
		''' </summary>
		''' <param name="o">Wage</param>
		Public Sub UpdateWage(ByVal o As Wage)
			
			Dim f As New WageFacade()
			f.UpdateWage(o)
			
		End Sub
		
		''' <summary>
		''' Updates all Wages
		''' </summary>
		Public Sub UpdateAllWages()
			
			' Sends each cached Wage, with whatever edits it now holds, to the facade's
			' UpdateWage.
			m_WageProxy.ForEach(AddressOf UpdateWage)
			
		End Sub
		
#End Region
		
		Public Overrides Function ToString() As String
			
			Try
				
				Dim sb As New StringBuilder()
				sb.Append("WageTypeID=" & WageTypeID.ToString() & "::")
				' A Nothing Description or Name throws here, and the catch below turns that into
				' "".
				sb.Append("Description=" & Description.ToString() & "::")
				sb.Append("Name=" & Name.ToString() & "::")
				Return sb.ToString()
				
			Catch ex As Exception
				
				Return ""
				
			End Try
			
		End Function
		
#End Region
		
	End Class

#End Region 'WageType

End Namespace
