Imports Common
Imports Common.Business
Imports Database.Access

Imports System
Imports System.Data
Imports System.Data.SqlTypes
Imports System.Text

Namespace Database.Access
''' <summary>
''' Maps rows of the Annuals table to Annual objects or typed Schema rows. Each row has six fields,
''' with Residual and Value read as Double. Inserts and updates are built as SQL text and run
''' through AccessDb.
''' </summary>
Public Class AnnualDAO

    Public Sub New()
        InitializeClass()
    End Sub

    Private Sub InitializeClass()
    End Sub

    ''' <summary>
    ''' Selects one row by AnnualID, written into the SQL as plain digits.
    ''' </summary>
    Public Function GetByPrimaryKey(ByVal AnnualID As Integer) As Annual
        Dim sql As New StringBuilder
        sql.Append("SELECT * FROM [Annuals] WHERE ")
        sql.Append(" [AnnualID]=" & AnnualID.ToString)

        Dim data As DataTable = AccessDb.GetDataTable(sql.ToString)

        Dim row As DataRow = Nothing
        ' The key must match a row. With zero rows, Rows(0) throws an IndexOutOfRangeException,
        ' since the count is never checked.
        row = data.Rows(0)

        Dim biz As New Annual()
        biz.AnnualID = CType(dbUtility.NullToZero(row("AnnualID")), Integer)
        biz.AccountID = CType(dbUtility.NullToZero(row("AccountID")), Integer)
        biz.DateStamp = CType(dbUtility.NullToDate(row("DateStamp")), Date)
        biz.EmployeeID = CType(dbUtility.NullToZero(row("EmployeeID")), Integer)
        biz.Residual = CType(dbUtility.NullToZero(row("Residual")), Double)
        ' Residual and Value pass through dbUtility.NullToZero and then CType to Double. These six
        ' mappings are duplicated in the three list and table methods, so a schema change must
        ' touch all four.
        biz.Value = CType(dbUtility.NullToZero(row("Value")), Double)

        Return biz
    End Function

    ''' <summary>
    ''' The caller's condition follows "WHERE " verbatim, so it must be non-empty and must not
    ''' repeat the keyword; "[AccountID]=5" is one such condition.
    ''' </summary>
    Public Function GetAnnualsWhere(ByVal WhereSQL As String) As List(Of Annual)
        Dim sql As New StringBuilder
        sql.Append("SELECT * FROM [Annuals] WHERE ")
        sql.Append(WhereSQL)

        Dim data As DataTable = AccessDb.GetDataTable(sql.ToString)

        Dim row As DataRow = Nothing
        Dim i As Integer

        Dim list As New List(Of Annual)()
        ' With no matching rows the loop never runs and the list comes back empty.
        For i = 0 To data.Rows.Count - 1
            row = data.Rows(i)
            Dim biz As New Annual()
            biz.AnnualID = CType(dbUtility.NullToZero(row("AnnualID")), Integer)
            biz.AccountID = CType(dbUtility.NullToZero(row("AccountID")), Integer)
            biz.DateStamp = CType(dbUtility.NullToDate(row("DateStamp")), Date)
            biz.EmployeeID = CType(dbUtility.NullToZero(row("EmployeeID")), Integer)
            biz.Residual = CType(dbUtility.NullToZero(row("Residual")), Double)
            biz.Value = CType(dbUtility.NullToZero(row("Value")), Double)
            list.Add(biz)
        Next

        Return list
    End Function

    ''' <summary>
    ''' Gives the same filtered Annuals rows as GetAnnualsWhere, but loaded into a typed
    ''' Schema.AnnualTable.
    ''' </summary>
    Public Function GetAnnualTableWhere(ByVal WhereSQL As String) As Schema.AnnualTable
        Dim sql As New StringBuilder
        sql.Append("SELECT * FROM [Annuals] WHERE ")
        sql.Append(WhereSQL)

        Dim data As DataTable = AccessDb.GetDataTable(sql.ToString)

        Dim row As DataRow = Nothing
        Dim i As Integer

        Dim table As New Schema.AnnualTable()
        Dim record As Schema.AnnualRow = Nothing
        For i = 0 To data.Rows.Count - 1
            row = data.Rows(i)
            ' NewAnnualRow gives a detached row shaped like the table, and AddAnnualRow at the end
            ' of the loop body puts it in.
            record = table.NewAnnualRow()
            record.AnnualID = CType(dbUtility.NullToZero(row("AnnualID")), Integer)
            record.AccountID = CType(dbUtility.NullToZero(row("AccountID")), Integer)
            record.DateStamp = CType(dbUtility.NullToDate(row("DateStamp")), Date)
            record.EmployeeID = CType(dbUtility.NullToZero(row("EmployeeID")), Integer)
            record.Residual = CType(dbUtility.NullToZero(row("Residual")), Double)
            record.Value = CType(dbUtility.NullToZero(row("Value")), Double)
            table.AddAnnualRow(record)
        Next

        Return table
    End Function

    ''' <summary>
    ''' With no WHERE clause, every row of Annuals is read and mapped.
    ''' </summary>
    Public Function GetAllAnnuals() As List(Of Annual)
        Dim sql As New StringBuilder
        sql.Append("SELECT * FROM [Annuals]")

        Dim data As DataTable = AccessDb.GetDataTable(sql.ToString)

        Dim row As DataRow = Nothing
        Dim i As Integer

        Dim list As New List(Of Annual)()
        For i = 0 To data.Rows.Count - 1
            row = data.Rows(i)
            Dim biz As New Annual()
            biz.AnnualID = CType(dbUtility.NullToZero(row("AnnualID")), Integer)
            biz.AccountID = CType(dbUtility.NullToZero(row("AccountID")), Integer)
            biz.DateStamp = CType(dbUtility.NullToDate(row("DateStamp")), Date)
            biz.EmployeeID = CType(dbUtility.NullToZero(row("EmployeeID")), Integer)
            biz.Residual = CType(dbUtility.NullToZero(row("Residual")), Double)
            biz.Value = CType(dbUtility.NullToZero(row("Value")), Double)
            list.Add(biz)
        Next

        Return list
    End Function

    ''' <summary>
    ''' AnnualID is omitted, so the database supplies the key. The five column names and the five
    ''' values are matched by position, so their orders must agree.
    ''' </summary>
    Public Function Insert(ByVal biz As Annual) As Integer
        Dim sql As New StringBuilder
        sql.Append("INSERT INTO [Annuals] ( ")
        sql.Append("[AccountID], ")
        sql.Append("[DateStamp], ")
        sql.Append("[EmployeeID], ")
        sql.Append("[Residual], ")
        sql.Append("[Value] ")
        sql.Append(") VALUES ( ")
        ' Integers are sent as single-quoted text; an EmployeeID of 4 becomes '4'.
        sql.Append("'" & biz.AccountID.ToString & "'")
        sql.Append(", ")
        ' The date uses a fixed year-month-day 24-hour pattern under InvariantCulture, so its text
        ' does not depend on the machine's regional settings.
        sql.Append("'" & biz.DateStamp.ToString("yyyy-MM-dd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "'")
        sql.Append(", ")
        sql.Append("'" & biz.EmployeeID.ToString & "'")
        sql.Append(", ")
        sql.Append("'" & biz.Residual.ToString & "'")
        sql.Append(", ")
        sql.Append("'" & biz.Value.ToString & "'")
        sql.Append(")")
        Return AccessDb.Insert(sql.ToString, True)
    End Function

    ''' <summary>
    ''' Overwrites all five non-key columns from biz, using the same formatting as Insert. Any field
    ''' left unset on biz replaces the stored value with its type's default.
    ''' </summary>
    Public Sub Update(ByVal biz As Annual)
        Dim sql As New StringBuilder
        sql.Append("UPDATE [Annuals] ")
        sql.Append(" SET ")
        sql.Append(" [AccountID]='" & biz.AccountID.ToString & "', ")
        sql.Append(" [DateStamp]='" & biz.DateStamp.ToString("yyyy-MM-dd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "', ")
        sql.Append(" [EmployeeID]='" & biz.EmployeeID.ToString & "', ")
        sql.Append(" [Residual]='" & biz.Residual.ToString & "', ")
        sql.Append(" [Value]='" & biz.Value.ToString & "' ")
        ' biz.AnnualID selects the row, so it must be the key of a row that already exists.
        sql.Append(" WHERE [AnnualID]=" & biz.AnnualID.ToString)
        AccessDb.Update(sql.ToString)
    End Sub

    Public Sub Delete(ByVal AnnualID As Integer)
        Try
            Dim sql As New StringBuilder
            sql.Append("DELETE * FROM [Annuals] WHERE ")
            sql.Append(" [AnnualID]=" & AnnualID.ToString)
            ' The DELETE is executed through AccessDb.GetDataTable, and its return value is not
            ' used.
            AccessDb.GetDataTable(sql.ToString)
        Catch ex As Exception
            ' Rethrows the original exception with its stack trace, so the Try block changes
            ' nothing for callers.
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' Every Annuals row matching WhereSQL, appended as given after "WHERE ", is deleted.
    ''' </summary>
    Public Sub DeleteWhere(ByVal WhereSQL As String)
        Dim sql As New StringBuilder
        sql.Append("DELETE * FROM [Annuals] WHERE ")
        sql.Append(WhereSQL)
        AccessDb.GetDataTable(sql.ToString)
    End Sub

    ''' <summary>
    ''' Loads all Annuals rows and returns how many came back, so the whole table is read for the
    ''' count.
    ''' </summary>
    Public Function Count() As Integer
        Dim sql As New StringBuilder
        sql.Append("SELECT * FROM [Annuals]")

        Dim data As DataTable = AccessDb.GetDataTable(sql.ToString)
        Return data.Rows.Count
    End Function

End Class
End Namespace
