' Moves data between the Weeks table and Week objects, or a schema WeekTable. Each call builds SQL
' text and runs it through AccessDb. Fetches map each column through the dbUtility NullTo helpers,
' so database nulls arrive as zero, a default date or a default string, not as DBNull. Insert and
' Update write dates as invariant text and names as double-quoted literals. GetDays reads the Days
' rows that share a WeekID.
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
''' This class is used to get data from and save data to the Week table.
''' </summary>
Public Class WeekDAO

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
	''' If no row has this WeekID, Nothing is returned.
	''' </summary>
	Public Function [GetByPrimaryKey](ByVal WeekID As Integer) As Common.Business.Week
		' Only the first returned row is mapped; any further rows with the same WeekID are
		' ignored.
		Dim SQL As New StringBuilder
		SQL.Append("SELECT * FROM [Weeks] WHERE ")
		SQL.Append(" [WeekID]=" & WeekID.ToString)
		Dim dt As DataTable = AccessDb.GetDataTable(SQL.ToString)
		Dim row As DataRow = Nothing
		If dt.Rows.Count = 0 Then Return Nothing
		row = dt.Rows(0)
		Dim biz As New Common.Business.Week
		biz.WeekID = dbUtility.NullToZero(row.Item("WeekID"))
		biz.EndDate = dbUtility.NullToDate(row.Item("EndDate"))
		biz.Name = dbUtility.NullToString(row.Item("Name"))
		biz.StartDate = dbUtility.NullToDate(row.Item("StartDate"))
		Return biz
	End Function

	''' <summary>
	''' WhereSQL is appended verbatim after "WHERE ", so it must be a complete condition. For
	''' example, "[Name]=""Week 1""" gives SELECT * FROM [Weeks] WHERE [Name]="Week 1".
	''' </summary>
	Public Function [GetWeeksWhere](ByVal WhereSQL As String) As List(Of Common.Business.Week)
		Dim SQL As New StringBuilder
		SQL.Append("SELECT * FROM [Weeks] WHERE ")
		SQL.Append(WhereSQL)
		Dim dt As DataTable = AccessDb.GetDataTable(SQL.ToString)
		Dim row As DataRow = Nothing
		Dim bizList As New List(Of Common.Business.Week)
		For Counter As Integer = 0 To dt.Rows.Count - 1
			row = dt.Rows(Counter)
			Dim biz As New Common.Business.Week
			biz.WeekID = dbUtility.NullToZero(row.Item("WeekID"))
			biz.EndDate = dbUtility.NullToDate(row.Item("EndDate"))
			biz.Name = dbUtility.NullToString(row.Item("Name"))
			biz.StartDate = dbUtility.NullToDate(row.Item("StartDate"))
			bizList.Add(biz)
		Next
		Return bizList
	End Function

	''' <summary>
	''' Same query and mapping as GetWeeksWhere, but each row is built with NewWeekRow and added to
	''' a fresh WeekTable.
	''' </summary>
	Public Function [GetWeekTableWhere](ByVal WhereSQL As String) As Schema.WeekTable
		Dim SQL As New StringBuilder
		SQL.Append("SELECT * FROM [Weeks] WHERE ")
		SQL.Append(WhereSQL)
		Dim dt As DataTable = AccessDb.GetDataTable(SQL.ToString)
		Dim row As DataRow = Nothing
		Dim table As New Schema.WeekTable
		Dim schemaRow As Schema.WeekRow = Nothing
		For Counter As Integer = 0 To dt.Rows.Count - 1
			row = dt.Rows(Counter)
			schemaRow = table.NewWeekRow
			schemaRow.WeekID = dbUtility.NullToZero(row.Item("WeekID"))
			schemaRow.EndDate = dbUtility.NullToDate(row.Item("EndDate"))
			schemaRow.Name = dbUtility.NullToString(row.Item("Name"))
			schemaRow.StartDate = dbUtility.NullToDate(row.Item("StartDate"))
			table.AddWeekRow(schemaRow)
		Next
		Return table
	End Function

	Public Function [GetAllWeeks]() As List(Of Common.Business.Week)
		Dim SQL As New StringBuilder
		SQL.Append("SELECT * FROM [Weeks]")
		Dim dt As DataTable = AccessDb.GetDataTable(SQL.ToString)
		Dim row As DataRow = Nothing
		Dim bizList As New List(Of Common.Business.Week)
		For Counter As Integer = 0 To dt.Rows.Count - 1
			row = dt.Rows(Counter)
			Dim biz As New Common.Business.Week
			biz.WeekID = dbUtility.NullToZero(row.Item("WeekID"))
			biz.EndDate = dbUtility.NullToDate(row.Item("EndDate"))
			biz.Name = dbUtility.NullToString(row.Item("Name"))
			biz.StartDate = dbUtility.NullToDate(row.Item("StartDate"))
			bizList.Add(biz)
		Next
		Return bizList
	End Function

#End Region

#Region " Save "

	''' <summary>
	''' WeekID is neither sent nor set on biz, so the caller must take the new ID from the return
	''' value, which is AccessDb.Insert's result passed through CInt.
	''' </summary>
	Public Function Insert(ByVal biz As Common.Business.Week) As Integer
		Dim SQL As New StringBuilder
		SQL.Append("INSERT INTO [Weeks] ( ")
		SQL.Append("[EndDate], ")
		SQL.Append("[Name], ")
		SQL.Append("[StartDate] ")
		SQL.Append(") VALUES ( ")
		' Dates go in as quoted invariant text, yyyy-MM-dd HH:mm:ss, whatever the current culture.
		SQL.Append("'" & biz.EndDate.ToString("yyyy-MM-dd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "'")
		SQL.Append(", ")
		' Embedded double quotes are doubled, so O"Brien is written as "O""Brien". A Name of
		' Nothing throws at .ToString before any SQL runs.
		SQL.Append("""" & biz.Name.ToString.Replace("""", """""") & """")
		SQL.Append(", ")
		SQL.Append("'" & biz.StartDate.ToString("yyyy-MM-dd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "'")
		SQL.Append(")")
		Return CInt(AccessDb.Insert(SQL.ToString, True))
	End Function

	''' <summary>
	''' Rewrites all three columns of the row matching biz.WeekID. If no row has that ID, nothing
	''' changes.
	''' </summary>
	Public Sub Update(ByVal biz As Common.Business.Week)
		Dim SQL As New StringBuilder
		SQL.Append("UPDATE [Weeks] ")
		SQL.Append(" SET ")
		SQL.Append(" [EndDate]=" & "'" & biz.EndDate.ToString("yyyy-MM-dd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "', ")
		SQL.Append(" [Name]=" & """" & biz.Name.ToString.Replace("""", """""") & """" & ", ")
		SQL.Append(" [StartDate]=" & "'" & biz.StartDate.ToString("yyyy-MM-dd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "' ")
		SQL.Append(" WHERE [WeekID]=" & biz.WeekID.ToString)
		AccessDb.Update(SQL.ToString)
	End Sub

	''' <summary>
	''' Any exception is passed on to the caller, so a failed delete is not mistaken for a removed row.
	''' </summary>
	Public Sub Delete(ByVal WeekID As Integer)
		Try
			Dim SQL As New StringBuilder
			SQL.Append("DELETE * FROM [Weeks] WHERE ")
			SQL.Append(" [WeekID]=" & WeekID.ToString)
			AccessDb.GetDataTable(SQL.ToString)
		Catch ex As Exception
			Throw
		End Try
	End Sub

	''' <summary>
	''' As in Delete, errors here reach the caller; WhereSQL follows the same verbatim rule as
	''' GetWeeksWhere.
	''' </summary>
	Public Sub DeleteWhere(ByVal WhereSQL As String)
		Dim SQL As New StringBuilder
		SQL.Append("DELETE * FROM [Weeks] WHERE ")
		SQL.Append(WhereSQL)
		AccessDb.GetDataTable(SQL.ToString)
	End Sub

#End Region

#Region " Many-To-Many "

	''' <summary>
	''' Day is built from positional arguments, several of the same type. Their order must match
	''' Day's constructor, or values land in the wrong fields without a compile error.
	''' </summary>
	Public Function [GetDays](ByVal biz As Common.Business.Week) As List(Of Common.Business.Day)
		Dim SQL As New StringBuilder
		SQL.Append("SELECT * FROM [Days] ")
		SQL.Append(" WHERE ")
		SQL.Append(" [Days].[WeekID]=" & biz.WeekID.ToString)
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
	''' Loads every row and returns how many came back, so an empty table gives 0.
	''' </summary>
	Public Function [Count]() As Integer
		Dim SQL As New StringBuilder
		SQL.Append("SELECT * FROM [Weeks]")
		Dim dt As DataTable = AccessDb.GetDataTable(SQL.ToString)
		Return dt.Rows.Count
	End Function

#End Region

End Class

End Namespace
