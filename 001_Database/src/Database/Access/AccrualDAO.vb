Imports Common
Imports Common.Business
Imports Database.Access

Imports System
Imports System.Data
Imports System.Data.SqlTypes
Imports System.Text

Namespace Database.Access
''' <summary>
''' Maps rows of the Accruals table, which have eight fields including three dates and the Double
''' Taken, to Accrual objects or typed Schema rows. It writes Accrual objects back as SQL text that
''' is run through AccessDb.
''' </summary>
Public Class AccrualDAO

    Public Sub New()
        InitializeClass()
    End Sub

    Private Sub InitializeClass()
    End Sub

    ''' <summary>
    ''' The Integer key is written as bare digits after "[AccrualID]=", so no quoting is involved.
    ''' </summary>
    Public Function GetByPrimaryKey(ByVal AccrualID As Integer) As Accrual
        Dim sql As New StringBuilder
        sql.Append("SELECT * FROM [Accruals] WHERE ")
        sql.Append(" [AccrualID]=" & AccrualID.ToString)

        Dim data As DataTable = AccessDb.GetDataTable(sql.ToString)

        Dim row As DataRow = Nothing
        ' No count check is made here, so an AccrualID with no row throws an
        ' IndexOutOfRangeException at Rows(0) rather than giving Nothing.
        row = data.Rows(0)

        Dim biz As New Accrual()
        biz.AccrualID = CType(dbUtility.NullToZero(row("AccrualID")), Integer)
        biz.AccountID = CType(dbUtility.NullToZero(row("AccountID")), Integer)
        biz.Comment = CType(dbUtility.NullToString(row("Comment")), String)
        ' Date columns go through dbUtility.NullToDate and Taken through NullToZero before CType.
        ' The same eight mappings recur in GetAccrualsWhere, GetAccrualTableWhere and
        ' GetAllAccruals and must be kept in step.
        biz.DateStamp = CType(dbUtility.NullToDate(row("DateStamp")), Date)
        biz.EmployeeID = CType(dbUtility.NullToZero(row("EmployeeID")), Integer)
        biz.EndDate = CType(dbUtility.NullToDate(row("EndDate")), Date)
        biz.StartDate = CType(dbUtility.NullToDate(row("StartDate")), Date)
        biz.Taken = CType(dbUtility.NullToZero(row("Taken")), Double)

        Return biz
    End Function

    ''' <summary>
    ''' WhereSQL follows "WHERE " unchanged. It must be a non-empty condition, such as
    ''' "[EmployeeID]=3", without the WHERE keyword.
    ''' </summary>
    Public Function GetAccrualsWhere(ByVal WhereSQL As String) As List(Of Accrual)
        Dim sql As New StringBuilder
        sql.Append("SELECT * FROM [Accruals] WHERE ")
        sql.Append(WhereSQL)

        Dim data As DataTable = AccessDb.GetDataTable(sql.ToString)

        Dim row As DataRow = Nothing
        Dim i As Integer

        Dim list As New List(Of Accrual)()
        ' A condition matching nothing skips the loop and returns an empty list.
        For i = 0 To data.Rows.Count - 1
            row = data.Rows(i)
            Dim biz As New Accrual()
            biz.AccrualID = CType(dbUtility.NullToZero(row("AccrualID")), Integer)
            biz.AccountID = CType(dbUtility.NullToZero(row("AccountID")), Integer)
            biz.Comment = CType(dbUtility.NullToString(row("Comment")), String)
            biz.DateStamp = CType(dbUtility.NullToDate(row("DateStamp")), Date)
            biz.EmployeeID = CType(dbUtility.NullToZero(row("EmployeeID")), Integer)
            biz.EndDate = CType(dbUtility.NullToDate(row("EndDate")), Date)
            biz.StartDate = CType(dbUtility.NullToDate(row("StartDate")), Date)
            biz.Taken = CType(dbUtility.NullToZero(row("Taken")), Double)
            list.Add(biz)
        Next

        Return list
    End Function

    ''' <summary>
    ''' Builds the same filtered result as GetAccrualsWhere, but as a typed Schema.AccrualTable.
    ''' </summary>
    Public Function GetAccrualTableWhere(ByVal WhereSQL As String) As Schema.AccrualTable
        Dim sql As New StringBuilder
        sql.Append("SELECT * FROM [Accruals] WHERE ")
        sql.Append(WhereSQL)

        Dim data As DataTable = AccessDb.GetDataTable(sql.ToString)

        Dim row As DataRow = Nothing
        Dim i As Integer

        Dim table As New Schema.AccrualTable()
        Dim record As Schema.AccrualRow = Nothing
        For i = 0 To data.Rows.Count - 1
            row = data.Rows(i)
            ' The new row only has the table's columns here. It is not in the table until
            ' AddAccrualRow is called for it.
            record = table.NewAccrualRow()
            record.AccrualID = CType(dbUtility.NullToZero(row("AccrualID")), Integer)
            record.AccountID = CType(dbUtility.NullToZero(row("AccountID")), Integer)
            record.Comment = CType(dbUtility.NullToString(row("Comment")), String)
            record.DateStamp = CType(dbUtility.NullToDate(row("DateStamp")), Date)
            record.EmployeeID = CType(dbUtility.NullToZero(row("EmployeeID")), Integer)
            record.EndDate = CType(dbUtility.NullToDate(row("EndDate")), Date)
            record.StartDate = CType(dbUtility.NullToDate(row("StartDate")), Date)
            record.Taken = CType(dbUtility.NullToZero(row("Taken")), Double)
            table.AddAccrualRow(record)
        Next

        Return table
    End Function

    ''' <summary>
    ''' Runs with no WHERE clause, so every Accruals row is mapped into the list.
    ''' </summary>
    Public Function GetAllAccruals() As List(Of Accrual)
        Dim sql As New StringBuilder
        sql.Append("SELECT * FROM [Accruals]")

        Dim data As DataTable = AccessDb.GetDataTable(sql.ToString)

        Dim row As DataRow = Nothing
        Dim i As Integer

        Dim list As New List(Of Accrual)()
        For i = 0 To data.Rows.Count - 1
            row = data.Rows(i)
            Dim biz As New Accrual()
            biz.AccrualID = CType(dbUtility.NullToZero(row("AccrualID")), Integer)
            biz.AccountID = CType(dbUtility.NullToZero(row("AccountID")), Integer)
            biz.Comment = CType(dbUtility.NullToString(row("Comment")), String)
            biz.DateStamp = CType(dbUtility.NullToDate(row("DateStamp")), Date)
            biz.EmployeeID = CType(dbUtility.NullToZero(row("EmployeeID")), Integer)
            biz.EndDate = CType(dbUtility.NullToDate(row("EndDate")), Date)
            biz.StartDate = CType(dbUtility.NullToDate(row("StartDate")), Date)
            biz.Taken = CType(dbUtility.NullToZero(row("Taken")), Double)
            list.Add(biz)
        Next

        Return list
    End Function

    ''' <summary>
    ''' AccrualID is not written, so the database supplies it. The seven column names above the
    ''' VALUES list are paired with the values below by position, so both lists must keep the same
    ''' order.
    ''' </summary>
    Public Function Insert(ByVal biz As Accrual) As Integer
        Dim sql As New StringBuilder
        sql.Append("INSERT INTO [Accruals] ( ")
        sql.Append("[AccountID], ")
        sql.Append("[Comment], ")
        sql.Append("[DateStamp], ")
        sql.Append("[EmployeeID], ")
        sql.Append("[EndDate], ")
        sql.Append("[StartDate], ")
        sql.Append("[Taken] ")
        sql.Append(") VALUES ( ")
        ' Integer fields are written as quoted text, so an AccountID of 12 becomes '12'.
        sql.Append("'" & biz.AccountID.ToString & "'")
        sql.Append(", ")
        ' Comment is placed in a double-quoted literal with inner double quotes doubled, so a
        ' "quoted" word becomes ""quoted"" inside it. A Nothing Comment throws at ToString.
        sql.Append("""" & biz.Comment.ToString.Replace("""", """""") & """")
        sql.Append(", ")
        ' A fixed pattern with InvariantCulture gives a four-digit year, then month, day and
        ' 24-hour time. The same Date therefore always yields the same text, whatever the
        ' machine's regional settings.
        sql.Append("'" & biz.DateStamp.ToString("yyyy-MM-dd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "'")
        sql.Append(", ")
        sql.Append("'" & biz.EmployeeID.ToString & "'")
        sql.Append(", ")
        sql.Append("'" & biz.EndDate.ToString("yyyy-MM-dd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "'")
        sql.Append(", ")
        sql.Append("'" & biz.StartDate.ToString("yyyy-MM-dd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "'")
        sql.Append(", ")
        sql.Append("'" & biz.Taken.ToString & "'")
        sql.Append(")")
        Return AccessDb.Insert(sql.ToString, True)
    End Function

    ''' <summary>
    ''' Each of the seven non-key columns is overwritten with what biz holds, formatted as in
    ''' Insert. A field never set on biz replaces the stored value with its type's default.
    ''' </summary>
    Public Sub Update(ByVal biz As Accrual)
        Dim sql As New StringBuilder
        sql.Append("UPDATE [Accruals] ")
        sql.Append(" SET ")
        sql.Append(" [AccountID]='" & biz.AccountID.ToString & "', ")
        sql.Append(" [Comment]=""" & biz.Comment.ToString.Replace("""", """""") & """, ")
        sql.Append(" [DateStamp]='" & biz.DateStamp.ToString("yyyy-MM-dd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "', ")
        sql.Append(" [EmployeeID]='" & biz.EmployeeID.ToString & "', ")
        sql.Append(" [EndDate]='" & biz.EndDate.ToString("yyyy-MM-dd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "', ")
        sql.Append(" [StartDate]='" & biz.StartDate.ToString("yyyy-MM-dd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "', ")
        sql.Append(" [Taken]='" & biz.Taken.ToString & "' ")
        ' The WHERE clause uses biz.AccrualID, so biz must come from a Get method or otherwise
        ' hold an existing key.
        sql.Append(" WHERE [AccrualID]=" & biz.AccrualID.ToString)
        AccessDb.Update(sql.ToString)
    End Sub

    Public Sub Delete(ByVal AccrualID As Integer)
        Try
            Dim sql As New StringBuilder
            sql.Append("DELETE * FROM [Accruals] WHERE ")
            sql.Append(" [AccrualID]=" & AccrualID.ToString)
            ' The DELETE runs through AccessDb.GetDataTable, and the returned table is ignored.
            AccessDb.GetDataTable(sql.ToString)
        Catch ex As Exception
            ' Rethrows the caught exception unchanged, with its stack trace intact.
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' Removes every Accruals row that matches WhereSQL, which is appended as given after "WHERE ".
    ''' </summary>
    Public Sub DeleteWhere(ByVal WhereSQL As String)
        Dim sql As New StringBuilder
        sql.Append("DELETE * FROM [Accruals] WHERE ")
        sql.Append(WhereSQL)
        AccessDb.GetDataTable(sql.ToString)
    End Sub

    ''' <summary>
    ''' Counts by fetching all Accruals rows and returning Rows.Count, so the cost grows with the
    ''' table.
    ''' </summary>
    Public Function Count() As Integer
        Dim sql As New StringBuilder
        sql.Append("SELECT * FROM [Accruals]")

        Dim data As DataTable = AccessDb.GetDataTable(sql.ToString)
        Return data.Rows.Count
    End Function

End Class
End Namespace
