Imports System.Text
Imports Common.Business

Namespace Database.Access
    ''' <summary>
    ''' Reads rows from the Users table into User objects or a typed Schema.UserTable, reads a
    ''' user's Logins and Logs rows into lists, and writes User objects back as INSERT, UPDATE and
    ''' DELETE statements. Every method builds SQL text in a StringBuilder and hands it to AccessDb,
    ''' and query results are copied column by column through the dbUtility NullTo helpers before
    ''' conversion. The class has no fields, so its methods can be called in any order. The same
    ''' six-column mapping (UserID, DateStamp, IsDisabled, Name, PermissionID, RoleID) is written
    ''' out in four readers and mirrored in Insert and Update, so a column change must be made in
    ''' all six places.
    ''' </summary>
    Public Class UserDAO

        ''' <summary>
        ''' Construction only calls InitializeClass, whose body is empty, so creating a UserDAO does
        ''' no database work.
        ''' </summary>
        Public Sub New()

            InitializeClass()

        End Sub

        Private Sub InitializeClass()
        End Sub

        ''' <summary>
        ''' The ID is formatted into the query text, so for UserID 42 the query is "SELECT * FROM
        ''' [Users] WHERE  [UserID]=42". If several rows matched, only the first would be mapped.
        ''' </summary>
        Public Function GetByPrimaryKey(ByVal UserID As Integer) As User

            ' Declare variables
            Dim aUser As User
            Dim userTable As DataTable
            Dim userRow As DataRow

            ' Construct query
            Dim sql As StringBuilder = New StringBuilder
            sql.Append("SELECT * FROM [Users] WHERE ")
            sql.Append(" [UserID]=" + UserID.ToString)
            userTable = AccessDb.GetDataTable(sql.ToString)

            userRow = Nothing
            ' Returning Nothing here is what lets callers test for a missing user instead of
            ' failing on Rows(0) of an empty table.
            If userTable.Rows.Count = 0 Then Return Nothing
            userRow = userTable.Rows(0)

            aUser = New User
            ' Each column passes through a dbUtility helper before CInt or assignment, so how
            ' DBNull values appear in the User depends on those helpers.
            aUser.UserID = CInt(dbUtility.NullToZero(userRow("UserID")))
            aUser.DateStamp = dbUtility.NullToDate(userRow("DateStamp"))
            aUser.IsDisabled = dbUtility.NullToBool(userRow("IsDisabled"))
            aUser.Name = dbUtility.NullToString(userRow("Name"))
            aUser.PermissionID = CInt(dbUtility.NullToZero(userRow("PermissionID")))
            aUser.RoleID = CInt(dbUtility.NullToZero(userRow("RoleID")))

            Return aUser

        End Function

        ''' <summary>
        ''' WhereSQL is appended verbatim after "WHERE ", so it must be a complete condition such as
        ''' "[RoleID]=2". An empty string would leave the query ending at WHERE.
        ''' </summary>
        Public Function GetUsersWhere(ByVal WhereSQL As String) As List(Of User)

            Dim userTable As DataTable
            Dim userRow As DataRow = Nothing
            Dim sql As StringBuilder = New StringBuilder
            sql.Append("SELECT * FROM [Users] WHERE ")
            sql.Append(WhereSQL)
            userTable = AccessDb.GetDataTable(sql.ToString)

            Dim retVal As New List(Of User)()
            Dim i As Integer = 0
            ' With no matching rows, the loop runs zero times and an empty list, not Nothing, is
            ' returned.
            For i = 0 To userTable.Rows.Count - 1

                userRow = userTable.Rows(i)
                Dim aUser As New User
                aUser.UserID = CInt(dbUtility.NullToZero(userRow("UserID")))
                aUser.DateStamp = dbUtility.NullToDate(userRow("DateStamp"))
                aUser.IsDisabled = dbUtility.NullToBool(userRow("IsDisabled"))
                aUser.Name = dbUtility.NullToString(userRow("Name"))
                aUser.PermissionID = CInt(dbUtility.NullToZero(userRow("PermissionID")))
                aUser.RoleID = CInt(dbUtility.NullToZero(userRow("RoleID")))

                retVal.Add(aUser)
            Next

            Return retVal

        End Function

        ''' <summary>
        ''' This runs the same query as GetUsersWhere but fills a typed Schema.UserTable instead of
        ''' User objects.
        ''' </summary>
        Public Function GetUserTableWhere(ByVal WhereSQL As String) As Schema.UserTable

            'Declare variables
            Dim userTable As DataTable
            Dim userRow As DataRow = Nothing

            ' Construct query
            Dim sql As StringBuilder = New StringBuilder
            sql.Append("SELECT * FROM [Users] WHERE ")
            sql.Append(WhereSQL)
            userTable = AccessDb.GetDataTable(sql.ToString)

            'get result row
            Dim aUserTable As Schema.UserTable = New Schema.UserTable
            Dim aUserRow As Schema.UserRow = Nothing
            Dim i As Integer = 0
            For i = 0 To userTable.Rows.Count - 1

                userRow = userTable.Rows(i)
                With userRow
                    aUserRow = aUserTable.NewUserRow()
                    aUserRow.UserID = CInt(dbUtility.NullToZero(userRow("UserID")))
                    aUserRow.DateStamp = dbUtility.NullToDate(userRow("DateStamp"))
                    aUserRow.IsDisabled = dbUtility.NullToBool(userRow("IsDisabled"))
                    aUserRow.Name = dbUtility.NullToString(userRow("Name"))
                    aUserRow.PermissionID = CInt(dbUtility.NullToZero(userRow("PermissionID")))
                    aUserRow.RoleID = CInt(dbUtility.NullToZero(userRow("RoleID")))

                End With

                ' NewUserRow only creates a detached row. Without AddUserRow, the row would not be
                ' part of the returned table.
                aUserTable.AddUserRow(aUserRow)
            Next

            Return aUserTable

        End Function

        ''' <summary>
        ''' There is no filter, so every Users row is loaded and mapped in memory.
        ''' </summary>
        Public Function GetAllUsers() As List(Of User)

            Dim userTable As DataTable
            Dim userRow As DataRow = Nothing
            Dim sql As StringBuilder = New StringBuilder
            sql.Append("SELECT * FROM [Users]")
            userTable = AccessDb.GetDataTable(sql.ToString)

            Dim retVal As New List(Of User)()
            Dim i As Integer = 0
            For i = 0 To userTable.Rows.Count - 1

                userRow = userTable.Rows(i)
                Dim aUser As New User
                aUser.UserID = CInt(dbUtility.NullToZero(userRow("UserID")))
                aUser.DateStamp = dbUtility.NullToDate(userRow("DateStamp"))
                aUser.IsDisabled = dbUtility.NullToBool(userRow("IsDisabled"))
                aUser.Name = dbUtility.NullToString(userRow("Name"))
                aUser.PermissionID = CInt(dbUtility.NullToZero(userRow("PermissionID")))
                aUser.RoleID = CInt(dbUtility.NullToZero(userRow("RoleID")))

                retVal.Add(aUser)
            Next

            Return retVal

        End Function


        ''' <summary>
        ''' UserID is left out of the column list, so the database supplies it. The method returns
        ''' AccessDb.Insert's result, called with True, cast to Integer.
        ''' </summary>
        Public Function Insert(
        ByVal biz As User) _
        As Integer

            ' Construct query
            Dim sql As StringBuilder = New StringBuilder
            sql.Append("INSERT INTO [Users] ( ")
            sql.Append("[DateStamp], ")
            sql.Append("[IsDisabled], ")
            sql.Append("[Name], ")
            sql.Append("[PermissionID], ")
            sql.Append("[RoleID] ")
            sql.Append(") VALUES ( ")
            ' Date.ToString uses the current culture's format, so the text inside the quotes
            ' depends on the machine's regional settings.
            sql.Append("'" + biz.DateStamp.ToString + "'")
            sql.Append(", ")
            ' IsDisabled goes in unquoted as Boolean.ToString, which gives the word True or False.
            sql.Append("" + biz.IsDisabled.ToString + "")
            sql.Append(", ")
            ' Name is wrapped in double quotes, with inner double quotes doubled, so Say "Hi"
            ' becomes "Say ""Hi""" in the SQL.
            sql.Append("""" + biz.Name.ToString.Replace("""", """""") + """")
            sql.Append(", ")
            ' PermissionID and RoleID are integers but are written inside single quotes, as text
            ' literals.
            sql.Append("'" + biz.PermissionID.ToString + "'")
            sql.Append(", ")
            sql.Append("'" + biz.RoleID.ToString + "'")
            sql.Append(")")

            Return CInt(AccessDb.Insert(sql.ToString, True))

        End Function

        ''' <summary>
        ''' The row is chosen only by biz.UserID, so the User must carry the ID of an existing row.
        ''' This method does not check how many rows changed. Values are formatted the same way as
        ''' in Insert.
        ''' </summary>
        Public Sub Update(
        ByVal biz As User)

            ' Construct query
            Dim sql As StringBuilder = New StringBuilder
            sql.Append("UPDATE [Users] ")
            sql.Append(" SET ")
            sql.Append(" [DateStamp]='" + biz.DateStamp.ToString + "', ")
            sql.Append(" [IsDisabled]=" + biz.IsDisabled.ToString + ", ")
            sql.Append(" [Name]=""" + biz.Name.ToString.Replace("""", """""") + """, ")
            sql.Append(" [PermissionID]='" + biz.PermissionID.ToString + "', ")
            sql.Append(" [RoleID]='" + biz.RoleID.ToString + "' ")
            sql.Append(" WHERE [UserID]=" + biz.UserID.ToString)

            AccessDb.Update(sql.ToString)

        End Sub

        ''' <summary>
        ''' The DELETE text is sent through GetDataTable rather than Update. "DELETE * FROM" is the
        ''' Access SQL form of the statement.
        ''' </summary>
        Public Sub Delete(ByVal UserID As Integer)

            Try

                ' Construct query
                Dim sql As StringBuilder = New StringBuilder
                sql.Append("DELETE * FROM [Users] WHERE ")
                sql.Append(" [UserID]=" + UserID.ToString)
                AccessDb.GetDataTable(sql.ToString)

            Catch ex As Exception
                ' A bare Throw rethrows the same exception with its original stack trace, so
                ' callers see the failure unchanged.
                Throw
            End Try

        End Sub

        ''' <summary>
        ''' This takes the same WhereSQL contract as GetUsersWhere and deletes every row the
        ''' condition matches, with no try block.
        ''' </summary>
        Public Sub DeleteWhere(ByVal WhereSQL As String)

            ' Construct query
            Dim sql As StringBuilder = New StringBuilder
            sql.Append("DELETE * FROM [Users] WHERE ")
            sql.Append(WhereSQL)
            AccessDb.GetDataTable(sql.ToString)

        End Sub

        ''' <summary>
        ''' Only biz.UserID is used, and an empty list is returned when the user has no Logins rows.
        ''' </summary>
        Public Function GetLogins( _
        ByVal biz As User) _
        As List(Of Login)

            Dim sql As StringBuilder = New StringBuilder
            sql.Append("SELECT * FROM [Logins] ")

            sql.Append(" WHERE ")
            sql.Append(" [Logins].[UserID]=" + biz.UserID.ToString)

            Dim loginTable As DataTable = AccessDb.GetDataTable(sql.ToString)

            Dim retVal As New List(Of Login)()

            ' These locals are reused across iterations. Each one is assigned for every row before
            ' the Login is built, so no value carries over from a previous row.
            Dim LoginID As Integer
            Dim Answer As String
            Dim DateStamp As Date
            Dim IsReset As Boolean
            Dim Password As String
            Dim Question As String
            Dim UserID As Integer

            Dim row As DataRow
            Dim i As Integer
            For i = 0 To loginTable.Rows.Count - 1
                row = loginTable.Rows(i)

                LoginID = CInt(dbUtility.NullToZero(row("LoginID")))
                Answer = dbUtility.NullToString(row("Answer"))
                DateStamp = dbUtility.NullToDate(row("DateStamp"))
                IsReset = dbUtility.NullToBool(row("IsReset"))
                Password = dbUtility.NullToString(row("Password"))
                Question = dbUtility.NullToString(row("Question"))
                UserID = CInt(dbUtility.NullToZero(row("UserID")))

                ' The argument order (LoginID, Answer, DateStamp, IsReset, Password, Question,
                ' UserID) must match the Login constructor's parameter order.
                retVal.Add(New Login( _
                    LoginID, _
                    Answer, _
                    DateStamp, _
                    IsReset, _
                    Password, _
                    Question, _
                    UserID))

            Next

            Return retVal

        End Function

        ''' <summary>
        ''' This mirrors GetLogins for the Logs table, filtered by biz.UserID only.
        ''' </summary>
        Public Function GetLogs( _
        ByVal biz As User) _
        As List(Of Log)

            Dim sql As StringBuilder = New StringBuilder
            sql.Append("SELECT * FROM [Logs] ")

            sql.Append(" WHERE ")
            sql.Append(" [Logs].[UserID]=" + biz.UserID.ToString)

            Dim logTable As DataTable = AccessDb.GetDataTable(sql.ToString)

            Dim retVal As New List(Of Log)()

            Dim DateStamp As Date
            Dim Description As String
            Dim DocumentID As Integer
            Dim LogID As Integer
            Dim LogTypeID As Integer
            Dim Name As String
            Dim UserID As Integer

            Dim row As DataRow
            Dim i As Integer
            For i = 0 To logTable.Rows.Count - 1
                row = logTable.Rows(i)

                ' The fields are read in a different order from the constructor call below. Only
                ' the argument order in New Log matters.
                LogID = CInt(dbUtility.NullToZero(row("LogID")))
                DateStamp = dbUtility.NullToDate(row("DateStamp"))
                Description = dbUtility.NullToString(row("Description"))
                DocumentID = CInt(dbUtility.NullToZero(row("DocumentID")))
                LogTypeID = CInt(dbUtility.NullToZero(row("LogTypeID")))
                Name = dbUtility.NullToString(row("Name"))
                UserID = CInt(dbUtility.NullToZero(row("UserID")))

                ' The arguments are passed as LogID, DateStamp, Description, DocumentID,
                ' LogTypeID, Name and UserID, and must stay aligned with the Log constructor.
                retVal.Add(New Log( _
                    LogID, _
                    DateStamp, _
                    Description, _
                    DocumentID, _
                    LogTypeID, _
                    Name, _
                    UserID))

            Next

            Return retVal

        End Function

        ''' <summary>
        ''' The count is found by fetching every Users row and reading Rows.Count, so its cost grows
        ''' with the table size.
        ''' </summary>
        Public Function Count() As Integer

            ' Construct query
            Dim sql As StringBuilder = New StringBuilder
            sql.Append("SELECT * FROM [Users]")
            Dim aTable As DataTable = AccessDb.GetDataTable(sql.ToString)
            Return aTable.Rows.Count

        End Function

    End Class
End Namespace
