' Reads and writes rows of the Days table for the Day type, building each SQL statement as a
' string and passing it to AccessDb to run. Read methods run a SELECT, then copy the same seven
' columns from each returned DataRow into Day objects or into rows of a typed DayTable. Insert,
' Update, Delete and DeleteWhere each change rows with a single statement. The class holds no
' fields, so its methods can be called in any order on one instance.
Imports Common.Business
Imports Schema

Namespace Database.Access
Public Class DayDAO

#Region " Class Member Declarations "
#End Region 

    Public Sub New()
        MyBase.New()
        Call InitializeClass()
    End Sub

    Private Sub InitializeClass()
    End Sub

    ''' <summary>
    ''' Builds a statement such as "SELECT * FROM [Days] WHERE  [DayID]=5" and maps the first
    ''' returned row into a new Day.
    ''' </summary>
    Public Function GetByPrimaryKey(ByVal DayID As Integer) As Day
        Dim sql As New System.Text.StringBuilder

        sql.Append("SELECT * FROM [Days] WHERE ")
        sql.Append(" [DayID]=" & DayID.ToString)

        Dim dt As DataTable = AccessDb.GetDataTable(sql.ToString)
        Dim dr As DataRow = Nothing
        ' Expects at least one matching row; if the result is empty, Rows(0) throws instead of
        ' returning Nothing.
        dr = dt.Rows(0)

        Dim result As New Day

        ' Each column passes through dbUtility.NullToZero before it is assigned, both here and in
        ' the three list readers below.
        result.DayID = dbUtility.NullToZero(dr("DayID"))
        result.EmployeeID = dbUtility.NullToZero(dr("EmployeeID"))
        result.Overtime = dbUtility.NullToZero(dr("Overtime"))
        result.StatusID = dbUtility.NullToZero(dr("StatusID"))
        result.Value = dbUtility.NullToZero(dr("Value"))
        result.WeekDayID = dbUtility.NullToZero(dr("WeekDayID"))
        result.WeekID = dbUtility.NullToZero(dr("WeekID"))

        Return result

    End Function

    ''' <summary>
    ''' WhereSQL is added verbatim after "WHERE ", so callers must pass a complete condition such as
    ''' "[WeekID]=3"; an empty string leaves the WHERE with nothing after it.
    ''' </summary>
    Public Function GetDaysWhere(ByVal WhereSQL As String) As List(Of Day)
        Dim sql As New System.Text.StringBuilder

        sql.Append("SELECT * FROM [Days] WHERE ")
        sql.Append(WhereSQL)

        Dim dt As DataTable = AccessDb.GetDataTable(sql.ToString)
        Dim dr As DataRow = Nothing
        Dim result As New List(Of Day)

        Dim i As Integer
        ' With no matching rows the loop never runs, and an empty list is returned.
        For i = 0 To dt.Rows.Count - 1
            dr = dt.Rows(i)

            Dim biz As New Day
            biz.DayID = dbUtility.NullToZero(dr("DayID"))
            biz.EmployeeID = dbUtility.NullToZero(dr("EmployeeID"))
            biz.Overtime = dbUtility.NullToZero(dr("Overtime"))
            biz.StatusID = dbUtility.NullToZero(dr("StatusID"))
            biz.Value = dbUtility.NullToZero(dr("Value"))
            biz.WeekDayID = dbUtility.NullToZero(dr("WeekDayID"))
            biz.WeekID = dbUtility.NullToZero(dr("WeekID"))

            result.Add(biz)
        Next

        Return result

    End Function

    ''' <summary>
    ''' Same query and column mapping as GetDaysWhere, but the result is a typed DayTable rather
    ''' than a list of Day objects.
    ''' </summary>
    Public Function GetDayTableWhere(ByVal WhereSQL As String) As DayTable
        Dim sql As New System.Text.StringBuilder

        sql.Append("SELECT * FROM [Days] WHERE ")
        sql.Append(WhereSQL)

        Dim dt As DataTable = AccessDb.GetDataTable(sql.ToString)
        Dim dr As DataRow = Nothing
        Dim result As New DayTable
        Dim row As DayRow = Nothing

        Dim i As Integer
        For i = 0 To dt.Rows.Count - 1
            dr = dt.Rows(i)

            ' NewDayRow creates a row with the table's schema but leaves it detached; it joins the
            ' table only when AddDayRow is called.
            row = result.NewDayRow
            row.DayID = dbUtility.NullToZero(dr("DayID"))
            row.EmployeeID = dbUtility.NullToZero(dr("EmployeeID"))
            row.Overtime = dbUtility.NullToZero(dr("Overtime"))
            row.StatusID = dbUtility.NullToZero(dr("StatusID"))
            row.Value = dbUtility.NullToZero(dr("Value"))
            row.WeekDayID = dbUtility.NullToZero(dr("WeekDayID"))
            row.WeekID = dbUtility.NullToZero(dr("WeekID"))

            result.AddDayRow(row)
        Next

        Return result
    End Function

    ''' <summary>
    ''' Like GetDaysWhere but with no WHERE clause, so every row in Days is read into memory.
    ''' </summary>
    Public Function GetAllDays() As List(Of Day)
        Dim sql As New System.Text.StringBuilder

        sql.Append("SELECT * FROM [Days]")

        Dim dt As DataTable = AccessDb.GetDataTable(sql.ToString)
        Dim dr As DataRow = Nothing
        Dim result As New List(Of Day)

        Dim i As Integer
        For i = 0 To dt.Rows.Count - 1
            dr = dt.Rows(i)

            Dim biz As New Day
            biz.DayID = dbUtility.NullToZero(dr("DayID"))
            biz.EmployeeID = dbUtility.NullToZero(dr("EmployeeID"))
            biz.Overtime = dbUtility.NullToZero(dr("Overtime"))
            biz.StatusID = dbUtility.NullToZero(dr("StatusID"))
            biz.Value = dbUtility.NullToZero(dr("Value"))
            biz.WeekDayID = dbUtility.NullToZero(dr("WeekDayID"))
            biz.WeekID = dbUtility.NullToZero(dr("WeekID"))

            result.Add(biz)
        Next

        Return result
    End Function

    ''' <summary>
    ''' DayID is left out of the column list, so its value comes from the table rather than from
    ''' biz; the Integer returned comes straight from AccessDb.Insert.
    ''' </summary>
    Public Function Insert(ByVal biz As Day) As Integer

        Dim sql As New System.Text.StringBuilder

        sql.Append("INSERT INTO [Days] ( ")
        sql.Append("[EmployeeID], ")
        sql.Append("[Overtime], ")
        sql.Append("[StatusID], ")
        sql.Append("[Value], ")
        sql.Append("[WeekDayID], ")
        sql.Append("[WeekID] ")
        sql.Append(") VALUES ( ")
        ' Each value is written as quoted text, e.g. '12', and the database converts it to the
        ' column's type.
        sql.Append("'" & biz.EmployeeID.ToString & "'")
        sql.Append(", ")
        sql.Append("'" & biz.Overtime.ToString & "'")
        sql.Append(", ")
        sql.Append("'" & biz.StatusID.ToString & "'")
        sql.Append(", ")
        sql.Append("'" & biz.Value.ToString & "'")
        sql.Append(", ")
        sql.Append("'" & biz.WeekDayID.ToString & "'")
        sql.Append(", ")
        sql.Append("'" & biz.WeekID.ToString & "'")
        sql.Append(")")

        Return AccessDb.Insert(sql.ToString, True)

    End Function

    ''' <summary>
    ''' Overwrites all six data columns of the row whose DayID equals biz.DayID; if no row has that
    ''' ID, nothing changes.
    ''' </summary>
    Public Sub Update(ByVal biz As Day)

        Dim sql As New System.Text.StringBuilder

        sql.Append("UPDATE [Days] ")
        sql.Append(" SET ")
        sql.Append(" [EmployeeID]='" & biz.EmployeeID.ToString & "', ")
        sql.Append(" [Overtime]='" & biz.Overtime.ToString & "', ")
        sql.Append(" [StatusID]='" & biz.StatusID.ToString & "', ")
        sql.Append(" [Value]='" & biz.Value.ToString & "', ")
        sql.Append(" [WeekDayID]='" & biz.WeekDayID.ToString & "', ")
        sql.Append(" [WeekID]='" & biz.WeekID.ToString & "' ")
        sql.Append(" WHERE [DayID]=" & biz.DayID.ToString)

        AccessDb.Update(sql.ToString)

    End Sub

    ''' <summary>
    ''' The DELETE statement is sent through GetDataTable, and no result is read back.
    ''' </summary>
    Public Sub Delete(ByVal DayID As Integer)
        Try
            Dim sql As New System.Text.StringBuilder

            sql.Append("DELETE * FROM [Days] WHERE ")
            sql.Append(" [DayID]=" & DayID.ToString)

            AccessDb.GetDataTable(sql.ToString)

        Catch ex As System.Exception
            ' A bare Throw re-raises the caught exception with its original stack trace, so
            ' callers see the same error they would see without the Try.
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' As with GetDaysWhere, WhereSQL follows "WHERE " unchanged, and every row that matches it is
    ''' removed.
    ''' </summary>
    Public Sub DeleteWhere(ByVal WhereSQL As String)
        Dim sql As New System.Text.StringBuilder

        sql.Append("DELETE * FROM [Days] WHERE ")
        sql.Append(WhereSQL)

        AccessDb.GetDataTable(sql.ToString)
    End Sub

    ''' <summary>
    ''' Reads every row of Days into a DataTable and counts them in memory.
    ''' </summary>
    Public Function Count() As Integer
        Dim sql As New System.Text.StringBuilder

        sql.Append("SELECT * FROM [Days]")

        Dim dt As DataTable = AccessDb.GetDataTable(sql.ToString)

        Return dt.Rows.Count
    End Function

End Class
End Namespace
