' Moves data between the WeekDays table and WeekDay objects, or a schema WeekDayTable, using SQL
' text run through AccessDb. Only the WeekDayID and Name columns are mapped, each through a
' dbUtility NullTo helper, so nulls arrive as zero or a default string. Insert and Update write
' Name as a double-quoted literal with inner quotes doubled. GetDays returns the Days rows whose
' WeekDayID matches.
Imports System
Imports System.Data
Imports System.Text
Imports System.Collections.Generic
Imports Common
Imports Common.Business
Imports Database
Imports Database.Access

Namespace Database.Access

''' <summary>
''' This class is used to get data from and save data to the WeekDay table.
''' </summary>
Public Class WeekDayDAO

#Region " Class Members "

#End Region

#Region " Constructors "

	Public Sub New()
		InitializeClass()
	End Sub

	Private Sub InitializeClass()
	End Sub

#End Region

#Region " Fetch "

	''' <summary>
	''' If no row has this WeekDayID, it returns Nothing.
	''' </summary>
	Public Function [GetByPrimaryKey](ByVal WeekDayID As Integer) As Common.Business.WeekDay
		Dim SQL As New StringBuilder
		SQL.Append("SELECT * FROM [WeekDays] WHERE ")
		SQL.Append(" [WeekDayID]=" & WeekDayID.ToString)
		Dim dt As DataTable = AccessDb.GetDataTable(SQL.ToString)
		Dim row As DataRow = Nothing
		' Only the first returned row is mapped into the result.
		If dt.Rows.Count = 0 Then Return Nothing
		row = dt.Rows(0)
		Dim biz As New Common.Business.WeekDay
		biz.WeekDayID = dbUtility.NullToZero(row.Item("WeekDayID"))
		biz.Name = dbUtility.NullToString(row.Item("Name"))
		Return biz
	End Function

	''' <summary>
	''' WhereSQL is appended verbatim after "WHERE ". For example, "[WeekDayID]&gt;2" gives SELECT *
	''' FROM [WeekDays] WHERE [WeekDayID]&gt;2, and an empty string leaves a bare WHERE.
	''' </summary>
	Public Function [GetWeekDaysWhere](ByVal WhereSQL As String) As List(Of Common.Business.WeekDay)
		Dim SQL As New StringBuilder
		SQL.Append("SELECT * FROM [WeekDays] WHERE ")
		SQL.Append(WhereSQL)
		Dim dt As DataTable = AccessDb.GetDataTable(SQL.ToString)
		Dim row As DataRow = Nothing
		Dim bizList As New List(Of Common.Business.WeekDay)
		For Counter As Integer = 0 To dt.Rows.Count - 1
			row = dt.Rows(Counter)
			Dim biz As New Common.Business.WeekDay
			biz.WeekDayID = dbUtility.NullToZero(row.Item("WeekDayID"))
			biz.Name = dbUtility.NullToString(row.Item("Name"))
			bizList.Add(biz)
		Next
		Return bizList
	End Function

	''' <summary>
	''' Same query as GetWeekDaysWhere, but the rows go into a new WeekDayTable through
	''' NewWeekDayRow and AddWeekDayRow.
	''' </summary>
	Public Function [GetWeekDayTableWhere](ByVal WhereSQL As String) As Schema.WeekDayTable
		Dim SQL As New StringBuilder
		SQL.Append("SELECT * FROM [WeekDays] WHERE ")
		SQL.Append(WhereSQL)
		Dim dt As DataTable = AccessDb.GetDataTable(SQL.ToString)
		Dim row As DataRow = Nothing
		Dim table As New Schema.WeekDayTable
		Dim schemaRow As Schema.WeekDayRow = Nothing
		For Counter As Integer = 0 To dt.Rows.Count - 1
			row = dt.Rows(Counter)
			schemaRow = table.NewWeekDayRow
			schemaRow.WeekDayID = dbUtility.NullToZero(row.Item("WeekDayID"))
			schemaRow.Name = dbUtility.NullToString(row.Item("Name"))
			table.AddWeekDayRow(schemaRow)
		Next
		Return table
	End Function

	Public Function [GetAllWeekDays]() As List(Of Common.Business.WeekDay)
		Dim SQL As New StringBuilder
		SQL.Append("SELECT * FROM [WeekDays]")
		Dim dt As DataTable = AccessDb.GetDataTable(SQL.ToString)
		Dim row As DataRow = Nothing
		Dim bizList As New List(Of Common.Business.WeekDay)
		For Counter As Integer = 0 To dt.Rows.Count - 1
			row = dt.Rows(Counter)
			Dim biz As New Common.Business.WeekDay
			biz.WeekDayID = dbUtility.NullToZero(row.Item("WeekDayID"))
			biz.Name = dbUtility.NullToString(row.Item("Name"))
			bizList.Add(biz)
		Next
		Return bizList
	End Function

#End Region

#Region " Save "

	''' <summary>
	''' WeekDayID is not sent and not written back to biz. The new ID is the return value,
	''' AccessDb.Insert's result converted with CInt.
	''' </summary>
	Public Function Insert(ByVal biz As Common.Business.WeekDay) As Integer
		Dim SQL As New StringBuilder
		SQL.Append("INSERT INTO [WeekDays] ( ")
		SQL.Append("[Name] ")
		SQL.Append(") VALUES ( ")
		' A name like Mon"day is stored through the literal "Mon""day". A Name of Nothing throws
		' before the insert runs.
		SQL.Append("""" & biz.Name.ToString.Replace("""", """""") & """")
		SQL.Append(")")
		Return CInt(AccessDb.Insert(SQL.ToString, True))
	End Function

	''' <summary>
	''' Only Name changes, on the row whose WeekDayID matches biz.WeekDayID.
	''' </summary>
	Public Sub Update(ByVal biz As Common.Business.WeekDay)
		Dim SQL As New StringBuilder
		SQL.Append("UPDATE [WeekDays] ")
		SQL.Append(" SET ")
		SQL.Append(" [Name]=" & """" & biz.Name.ToString.Replace("""", """""") & """" & " ")
		SQL.Append(" WHERE [WeekDayID]=" & biz.WeekDayID.ToString)
		AccessDb.Update(SQL.ToString)
	End Sub

	''' <summary>
	''' Every exception is caught and thrown again, so a failed delete reaches the caller.
	''' </summary>
	Public Sub Delete(ByVal WeekDayID As Integer)
		Try
			Dim SQL As New StringBuilder
			SQL.Append("DELETE * FROM [WeekDays] WHERE ")
			SQL.Append(" [WeekDayID]=" & WeekDayID.ToString)
			AccessDb.GetDataTable(SQL.ToString)
		Catch ex As Exception
			Throw
		End Try
	End Sub

	''' <summary>
	''' Errors propagate here, as in Delete; WhereSQL is used verbatim.
	''' </summary>
	Public Sub DeleteWhere(ByVal WhereSQL As String)
		Dim SQL As New StringBuilder
		SQL.Append("DELETE * FROM [WeekDays] WHERE ")
		SQL.Append(WhereSQL)
		AccessDb.GetDataTable(SQL.ToString)
	End Sub

#End Region

#Region " Many-To-Many "

	''' <summary>
	''' Day's constructor arguments are positional, so this order must follow its declaration
	''' exactly. Swapping weekDayID and weekID would still compile.
	''' </summary>
	Public Function [GetDays](ByVal biz As Common.Business.WeekDay) As List(Of Common.Business.Day)
		Dim SQL As New StringBuilder
		SQL.Append("SELECT * FROM [Days] ")
		SQL.Append(" WHERE ")
		SQL.Append(" [Days].[WeekDayID]=" & biz.WeekDayID.ToString)
		Dim dt As DataTable = AccessDb.GetDataTable(SQL.ToString)
		Dim row As DataRow = Nothing
		Dim bizList As New List(Of Common.Business.Day)
		For Counter As Integer = 0 To dt.Rows.Count - 1
			row = dt.Rows(Counter)
			Dim dayID As Integer = dbUtility.NullToZero(row.Item("DayID"))
			Dim employeeID As Integer = dbUtility.NullToZero(row.Item("EmployeeID"))
			Dim Overtime As Double = dbUtility.NullToZero(row.Item("Overtime"))
			Dim statusID As Integer = dbUtility.NullToZero(row.Item("StatusID"))
			Dim Value As Double = dbUtility.NullToZero(row.Item("Value"))
			Dim weekDayID As Integer = dbUtility.NullToZero(row.Item("WeekDayID"))
			Dim weekID As Integer = dbUtility.NullToZero(row.Item("WeekID"))
			bizList.Add(New Common.Business.Day( _
			 dayID, _
			 employeeID, _
			 Overtime, _
			 statusID, _
			 Value, _
			 weekDayID, _
			 weekID))
		Next
		Return bizList
	End Function

#End Region

#Region " Special Queries "

	''' <summary>
	''' Counts by fetching every WeekDays row, so the result is 0 for an empty table.
	''' </summary>
	Public Function [Count]() As Integer
		Dim SQL As New StringBuilder
		SQL.Append("SELECT * FROM [WeekDays]")
		Dim dt As DataTable = AccessDb.GetDataTable(SQL.ToString)
		Return dt.Rows.Count
	End Function

#End Region

End Class

End Namespace
