Imports Common
Imports Common.Business
Imports Database.Access

Imports System.Data.SqlTypes
Imports System.Text

Namespace Database.Access
''' <summary>
''' Reads and writes the [Accounts] table. Values go to the database as command parameters, one per
''' ? in the SQL text and in the same order; a WhereSQL text runs as the caller wrote it.
''' </summary>
Public Class AccountDAO

    Public Sub New()
        InitializeClass()
    End Sub

    Private Sub InitializeClass()
    End Sub

    ''' <summary>
    ''' Appends WhereSQL right after "WHERE " and loads the result through AccessDb.GetDataTable, so
    ''' WhereSQL must be a whole condition and must not be empty. For example, "[Active]=True" runs
    ''' "SELECT * FROM [Accounts] WHERE [Active]=True". Each row becomes a new Account, in the order
    ''' the rows come back. When no row matches, the result is an empty list, not Nothing.
    ''' </summary>
    Public Function GetAccountsWhere(ByVal WhereSQL As String) As List(Of Account)
        Dim sql As New StringBuilder
        sql.Append("SELECT * FROM [Accounts] WHERE ")
        sql.Append(WhereSQL)

        Dim data As DataTable = AccessDb.GetDataTable(sql.ToString)

        Dim row As DataRow = Nothing
        Dim i As Integer

        Dim list As New List(Of Account)()
        For i = 0 To data.Rows.Count - 1
            row = data.Rows(i)
            Dim biz As New Account()
            ' Each value passes through a dbUtility helper before the CType. The column names must
            ' match the table, because a DataRow indexer throws for a column name it lacks.
            ' IntegerPart and OpeningBalance are read as Double.
            biz.AccountID = CType(dbUtility.NullToZero(row("AccountID")), Integer)
            biz.AccountTypeID = CType(dbUtility.NullToZero(row("AccountTypeID")), Integer)
            biz.Active = CType(dbUtility.NullToBool(row("Active")), Boolean)
            biz.AlphaPart = CType(dbUtility.NullToString(row("AlphaPart")), String)
            biz.DateStamp = CType(dbUtility.NullToDate(row("DateStamp")), Date)
            biz.IntegerPart = CType(dbUtility.NullToZero(row("IntegerPart")), Double)
            biz.IsValid = CType(dbUtility.NullToBool(row("IsValid")), Boolean)
            biz.LastModified = CType(dbUtility.NullToDate(row("LastModified")), Date)
            biz.ModifiedByUserID = CType(dbUtility.NullToZero(row("ModifiedByUserID")), Integer)
            biz.Name = CType(dbUtility.NullToString(row("Name")), String)
            biz.Number = CType(dbUtility.NullToString(row("Number")), String)
            biz.OpeningBalance = CType(dbUtility.NullToZero(row("OpeningBalance")), Double)
            list.Add(biz)
        Next

        Return list
    End Function

    ''' <summary>
    ''' Runs the same query as GetAccountsWhere but fills a typed Schema.AccountTable through
    ''' NewAccountRow and AddAccountRow. Its column mapping must be kept in step with the mapping in
    ''' GetAccountsWhere by hand.
    ''' </summary>
    Public Function GetAccountTableWhere(ByVal WhereSQL As String) As Schema.AccountTable
        Dim sql As New StringBuilder
        sql.Append("SELECT * FROM [Accounts] WHERE ")
        sql.Append(WhereSQL)

        Dim data As DataTable = AccessDb.GetDataTable(sql.ToString)

        Dim row As DataRow = Nothing
        Dim i As Integer

        Dim table As New Schema.AccountTable()
        Dim record As Schema.AccountRow = Nothing
        For i = 0 To data.Rows.Count - 1
            row = data.Rows(i)
            record = table.NewAccountRow()
            record.AccountID = CType(dbUtility.NullToZero(row("AccountID")), Integer)
            record.AccountTypeID = CType(dbUtility.NullToZero(row("AccountTypeID")), Integer)
            record.Active = CType(dbUtility.NullToBool(row("Active")), Boolean)
            record.AlphaPart = CType(dbUtility.NullToString(row("AlphaPart")), String)
            record.DateStamp = CType(dbUtility.NullToDate(row("DateStamp")), Date)
            record.IntegerPart = CType(dbUtility.NullToZero(row("IntegerPart")), Double)
            record.IsValid = CType(dbUtility.NullToBool(row("IsValid")), Boolean)
            record.LastModified = CType(dbUtility.NullToDate(row("LastModified")), Date)
            record.ModifiedByUserID = CType(dbUtility.NullToZero(row("ModifiedByUserID")), Integer)
            record.Name = CType(dbUtility.NullToString(row("Name")), String)
            record.Number = CType(dbUtility.NullToString(row("Number")), String)
            record.OpeningBalance = CType(dbUtility.NullToZero(row("OpeningBalance")), Double)
            table.AddAccountRow(record)
        Next

        Return table
    End Function

    Public Function GetAllAccounts() As List(Of Account)
        ' Every row passes the condition, so the mapping stands once, in GetAccountsWhere.
        Return GetAccountsWhere("1=1")
    End Function

    ''' <summary>
    ''' Writes every column but AccountID, which the database assigns. Returns that new AccountID.
    ''' </summary>
    Public Function Insert(ByVal biz As Account) As Integer
        Dim sql As New StringBuilder
        sql.Append("INSERT INTO [Accounts] ( ")
        sql.Append("[AccountTypeID], ")
        sql.Append("[Active], ")
        sql.Append("[AlphaPart], ")
        sql.Append("[DateStamp], ")
        sql.Append("[IntegerPart], ")
        sql.Append("[IsValid], ")
        sql.Append("[LastModified], ")
        sql.Append("[ModifiedByUserID], ")
        sql.Append("[Name], ")
        sql.Append("[Number], ")
        sql.Append("[OpeningBalance] ")
        sql.Append(") VALUES ( ")
        ' There are eleven placeholders for the eleven columns. OleDb binds ? by position only, so
        ' a new column needs a new ?, and its value must go at the same place in the CreateCommand
        ' call.
        sql.Append("?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ? ")
        sql.Append(")")
        Dim cmd As IDbCommand = CreateCommand(sql.ToString, _
            biz.AccountTypeID, biz.Active, biz.AlphaPart, biz.DateStamp, _
            biz.IntegerPart, biz.IsValid, biz.LastModified, biz.ModifiedByUserID, _
            biz.Name, biz.Number, biz.OpeningBalance)

        Dim result As Integer
        Try
            ' The connection from CreateCommand arrives closed, so it is opened here. It stays
            ' open through both statements, until the Finally block.
            cmd.Connection.Open()
            cmd.ExecuteNonQuery()
            ' Runs on the same open connection as the insert, because Jet reports @@IDENTITY per
            ' connection.
            cmd.Parameters.Clear()
            cmd.CommandText = "SELECT @@IDENTITY"
            ' The same command object is reused for the scalar query after its parameters are
            ' cleared. CInt turns the returned identity into the Integer result.
            result = CInt(cmd.ExecuteScalar())
        Finally
            ' Close and Dispose run even when the insert or the identity query throws. The
            ' exception then goes on to the caller and no value is returned.
            cmd.Connection.Close()
            cmd.Connection.Dispose()
        End Try
        Return result
    End Function

    ''' <summary>
    ''' Overwrites every column of the row whose AccountID matches biz.AccountID. If no row has that
    ''' ID, nothing changes and this code raises no error.
    ''' </summary>
    Public Sub Update(ByVal biz As Account)
        Dim sql As New StringBuilder
        sql.Append("UPDATE [Accounts] ")
        sql.Append(" SET ")
        sql.Append(" [AccountTypeID]=?, ")
        sql.Append(" [Active]=?, ")
        sql.Append(" [AlphaPart]=?, ")
        sql.Append(" [DateStamp]=?, ")
        sql.Append(" [IntegerPart]=?, ")
        sql.Append(" [IsValid]=?, ")
        sql.Append(" [LastModified]=?, ")
        sql.Append(" [ModifiedByUserID]=?, ")
        sql.Append(" [Name]=?, ")
        sql.Append(" [Number]=?, ")
        sql.Append(" [OpeningBalance]=? ")
        ' AccountID is passed last because its ? comes after the eleven SET placeholders.
        sql.Append(" WHERE [AccountID]=?")
        Execute(CreateCommand(sql.ToString, _
            biz.AccountTypeID, biz.Active, biz.AlphaPart, biz.DateStamp, _
            biz.IntegerPart, biz.IsValid, biz.LastModified, biz.ModifiedByUserID, _
            biz.Name, biz.Number, biz.OpeningBalance, _
            biz.AccountID))
    End Sub

    Public Sub Delete(ByVal AccountID As Integer)
        Try
            Dim sql As New StringBuilder
            ' "DELETE * FROM" is the form Jet accepts. The ID goes in as a parameter, never as
            ' text.
            sql.Append("DELETE * FROM [Accounts] WHERE ")
            sql.Append(" [AccountID]=?")
            ' An ID that matches no row deletes nothing and this code raises no error. Any
            ' exception from CreateCommand or Execute goes on to the caller.
            Execute(CreateCommand(sql.ToString, AccountID))
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' A command on a new, closed connection to AccessDb.ConnectionString, with one parameter per
    ''' value in the order given.
    ''' </summary>
    Private Shared Function CreateCommand(ByVal sql As String, ByVal ParamArray values() As Object) As IDbCommand
        ' The connection and the command both come from DbSingletonFactoryOleDb.Instance. Opening,
        ' closing and disposing the connection are left to the caller, as Execute and Insert do.
        Dim conn As IDbConnection = DbSingletonFactoryOleDb.Instance.CreateConnection()
        conn.ConnectionString = AccessDb.ConnectionString

        Dim cmd As IDbCommand = DbSingletonFactoryOleDb.Instance.CreateCommand()
        cmd.Connection = conn
        cmd.CommandText = sql
        ' Each value becomes one unnamed parameter, so the order of the values is the only link to
        ' the ? marks. For example, Delete passes one value for its one ?.
        For Each value As Object In values
            Dim param As IDbDataParameter = cmd.CreateParameter()
            param.Value = value
            cmd.Parameters.Add(param)
        Next
        Return cmd
    End Function

    ''' <summary>
    ''' Opens the connection, runs the statement and then closes and disposes the connection even on
    ''' failure. The command cannot be run again afterwards, because its connection is already
    ''' disposed.
    ''' </summary>
    Private Shared Sub Execute(ByVal cmd As IDbCommand)
        Try
            cmd.Connection.Open()
            cmd.ExecuteNonQuery()
        Finally
            cmd.Connection.Close()
            cmd.Connection.Dispose()
        End Try
    End Sub

End Class
End Namespace
