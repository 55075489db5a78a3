Imports Common
Imports Common.Business
Imports Database.Access

Imports System
Imports System.Data
Imports System.Data.SqlTypes
Imports System.Text

Namespace Database.Access
''' <summary>
''' Maps rows of the AccountTypes table to AccountType objects or typed Schema rows, and turns
''' AccountType objects back into SQL text. Every method builds its whole statement as one string
''' and makes a single AccessDb call.
''' </summary>
Public Class AccountTypeDAO

    Public Sub New()
        InitializeClass()
    End Sub

    Private Sub InitializeClass()
    End Sub

    ''' <summary>
    ''' The ID is an Integer, so it goes into the SQL as bare digits; for example, 7 gives "
    ''' [AccountTypeID]=7".
    ''' </summary>
    Public Function GetByPrimaryKey(ByVal AccountTypeID As Integer) As AccountType
        Dim sql As New StringBuilder
        sql.Append("SELECT * FROM [AccountTypes] WHERE ")
        sql.Append(" [AccountTypeID]=" & AccountTypeID.ToString)

        Dim data As DataTable = AccessDb.GetDataTable(sql.ToString)

        Dim row As DataRow = Nothing
        ' The key must exist. The row count is not checked, so a key with no matching row makes
        ' Rows(0) throw an IndexOutOfRangeException instead of returning Nothing.
        row = data.Rows(0)

        Dim biz As New AccountType()
        ' Each column goes through a dbUtility helper before CType. These two field mappings are
        ' repeated in the list and table methods below, so a new column has to be added in every
        ' copy.
        biz.AccountTypeID = CType(dbUtility.NullToZero(row("AccountTypeID")), Integer)
        biz.Name = CType(dbUtility.NullToString(row("Name")), String)

        Return biz
    End Function

    ''' <summary>
    ''' WhereSQL is appended word for word after "WHERE ". The caller passes only the condition,
    ''' such as "[AccountTypeID]&gt;2", and it must not be empty, or the statement ends in a bare
    ''' WHERE.
    ''' </summary>
    Public Function GetAccountTypesWhere(ByVal WhereSQL As String) As List(Of AccountType)
        Dim sql As New StringBuilder
        sql.Append("SELECT * FROM [AccountTypes] WHERE ")
        sql.Append(WhereSQL)

        Dim data As DataTable = AccessDb.GetDataTable(sql.ToString)

        Dim row As DataRow = Nothing
        Dim i As Integer

        Dim list As New List(Of AccountType)()
        ' When no rows match, the loop body never runs and an empty list is returned rather than
        ' Nothing.
        For i = 0 To data.Rows.Count - 1
            row = data.Rows(i)
            Dim biz As New AccountType()
            biz.AccountTypeID = CType(dbUtility.NullToZero(row("AccountTypeID")), Integer)
            biz.Name = CType(dbUtility.NullToString(row("Name")), String)
            list.Add(biz)
        Next

        Return list
    End Function

    ''' <summary>
    ''' Runs the same query as GetAccountTypesWhere but fills a typed Schema.AccountTypeTable
    ''' instead of a list.
    ''' </summary>
    Public Function GetAccountTypeTableWhere(ByVal WhereSQL As String) As Schema.AccountTypeTable
        Dim sql As New StringBuilder
        sql.Append("SELECT * FROM [AccountTypes] WHERE ")
        sql.Append(WhereSQL)

        Dim data As DataTable = AccessDb.GetDataTable(sql.ToString)

        Dim row As DataRow = Nothing
        Dim i As Integer

        Dim table As New Schema.AccountTypeTable()
        Dim record As Schema.AccountTypeRow = Nothing
        For i = 0 To data.Rows.Count - 1
            row = data.Rows(i)
            ' NewAccountTypeRow only creates a row with the table's schema. The row becomes part
            ' of the table when AddAccountTypeRow runs at the end of the loop body.
            record = table.NewAccountTypeRow()
            record.AccountTypeID = CType(dbUtility.NullToZero(row("AccountTypeID")), Integer)
            record.Name = CType(dbUtility.NullToString(row("Name")), String)
            table.AddAccountTypeRow(record)
        Next

        Return table
    End Function

    ''' <summary>
    ''' Uses the same mapping as GetAccountTypesWhere with no WHERE clause, so every row in
    ''' AccountTypes is loaded.
    ''' </summary>
    Public Function GetAllAccountTypes() As List(Of AccountType)
        Dim sql As New StringBuilder
        sql.Append("SELECT * FROM [AccountTypes]")

        Dim data As DataTable = AccessDb.GetDataTable(sql.ToString)

        Dim row As DataRow = Nothing
        Dim i As Integer

        Dim list As New List(Of AccountType)()
        For i = 0 To data.Rows.Count - 1
            row = data.Rows(i)
            Dim biz As New AccountType()
            biz.AccountTypeID = CType(dbUtility.NullToZero(row("AccountTypeID")), Integer)
            biz.Name = CType(dbUtility.NullToString(row("Name")), String)
            list.Add(biz)
        Next

        Return list
    End Function

    ''' <summary>
    ''' Only Name is written. AccountTypeID is left out of the column list, so its value comes from
    ''' the database rather than from biz.
    ''' </summary>
    Public Function Insert(ByVal biz As AccountType) As Integer
        Dim sql As New StringBuilder
        sql.Append("INSERT INTO [AccountTypes] ( ")
        sql.Append("[Name] ")
        sql.Append(") VALUES ( ")
        ' Name goes inside a double-quoted literal with each inner double quote doubled, so Say
        ' "hi" becomes "Say ""hi""" and cannot end the literal early. A Nothing Name throws a
        ' NullReferenceException at ToString.
        sql.Append("""" & biz.Name.ToString.Replace("""", """""") & """")
        sql.Append(")")
        Return AccessDb.Insert(sql.ToString, True)
    End Function

    Public Sub Update(ByVal biz As AccountType)
        Dim sql As New StringBuilder
        sql.Append("UPDATE [AccountTypes] ")
        sql.Append(" SET ")
        sql.Append(" [Name]=""" & biz.Name.ToString.Replace("""", """""") & """ ")
        ' The row is matched on biz.AccountTypeID, so biz must carry the key of an existing row,
        ' as objects from the Get methods do. The key column itself is never rewritten.
        sql.Append(" WHERE [AccountTypeID]=" & biz.AccountTypeID.ToString)
        AccessDb.Update(sql.ToString)
    End Sub

    Public Sub Delete(ByVal AccountTypeID As Integer)
        Try
            Dim sql As New StringBuilder
            sql.Append("DELETE * FROM [AccountTypes] WHERE ")
            sql.Append(" [AccountTypeID]=" & AccountTypeID.ToString)
            ' The DELETE statement is run through AccessDb.GetDataTable and its return value is
            ' discarded.
            AccessDb.GetDataTable(sql.ToString)
        Catch ex As Exception
            ' A bare Throw rethrows the same exception with its original stack trace, so callers
            ' see exactly what AccessDb raised.
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Takes WhereSQL under the same rule as GetAccountTypesWhere, and removes every row matching
    ''' the condition.
    ''' </summary>
    Public Sub DeleteWhere(ByVal WhereSQL As String)
        Dim sql As New StringBuilder
        sql.Append("DELETE * FROM [AccountTypes] WHERE ")
        sql.Append(WhereSQL)
        AccessDb.GetDataTable(sql.ToString)
    End Sub

    ''' <summary>
    ''' Only biz.AccountTypeID is read. The result holds every Account row whose AccountTypeID
    ''' equals it, and is empty if none do.
    ''' </summary>
    Public Function GetAccounts(ByVal biz As AccountType) As List(Of Account)
        Dim sql As New StringBuilder
        sql.Append("SELECT * FROM [Accounts] ")
        sql.Append(" WHERE ")
        sql.Append(" [Accounts].[AccountTypeID]=" & biz.AccountTypeID.ToString)

        Dim data As DataTable = AccessDb.GetDataTable(sql.ToString)

        Dim row As DataRow
        Dim i As Integer

        Dim list As New List(Of Account)()
        For i = 0 To data.Rows.Count - 1
            row = data.Rows(i)
            Dim AccountID As Integer = CType(dbUtility.NullToZero(row("AccountID")), Integer)
            Dim AccountTypeID As Integer = CType(dbUtility.NullToZero(row("AccountTypeID")), Integer)
            Dim Active As Boolean = CType(dbUtility.NullToBool(row("Active")), Boolean)
            Dim AlphaPart As String = CType(dbUtility.NullToString(row("AlphaPart")), String)
            Dim DateStamp As Date = CType(dbUtility.NullToDate(row("DateStamp")), Date)
            ' IntegerPart is converted to Double, not Integer, which is the type passed to the
            ' Account constructor below.
            Dim IntegerPart As Double = CType(dbUtility.NullToZero(row("IntegerPart")), Double)
            Dim IsValid As Boolean = CType(dbUtility.NullToBool(row("IsValid")), Boolean)
            Dim LastModified As Date = CType(dbUtility.NullToDate(row("LastModified")), Date)
            Dim ModifiedByUserID As Integer = CType(dbUtility.NullToZero(row("ModifiedByUserID")), Integer)
            Dim Name As String = CType(dbUtility.NullToString(row("Name")), String)
            Dim Number As String = CType(dbUtility.NullToString(row("Number")), String)
            Dim OpeningBalance As Double = CType(dbUtility.NullToZero(row("OpeningBalance")), Double)
            ' The arguments are positional, so their order must match the Account constructor's
            ' parameters. Swapping two neighbouring String or Date values would still compile but
            ' would fill the wrong fields.
            list.Add(New Account(AccountID, AccountTypeID, Active, AlphaPart, _
                                DateStamp, IntegerPart, IsValid, _
                                LastModified, ModifiedByUserID, Name, _
                                Number, OpeningBalance))
        Next

        Return list
    End Function

    ''' <summary>
    ''' Gets the count by loading every row and reading Rows.Count, so the whole table comes into
    ''' memory to produce one number.
    ''' </summary>
    Public Function Count() As Integer
        Dim sql As New StringBuilder
        sql.Append("SELECT * FROM [AccountTypes]")

        Dim data As DataTable = AccessDb.GetDataTable(sql.ToString)
        Return data.Rows.Count
    End Function

End Class
End Namespace
