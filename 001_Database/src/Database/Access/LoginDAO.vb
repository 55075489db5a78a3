Namespace Database.Access
''' <summary>
''' Data access for [Logins] in the same shape as LogDAO. It maps seven columns, including the
''' boolean IsReset (read through NullToBool) and the text fields Answer, Password and Question.
''' </summary>
Public Class LoginDAO

#Region " Class Member Declarations "
#End Region

    Public Sub New()
        InitializeClass()
    End Sub

    Private Sub InitializeClass()
    End Sub

    ''' <summary>
    ''' LoginID 9 sends "SELECT * FROM [Logins] WHERE  [LoginID]=9". Only the first row is read, and
    ''' an empty result makes Rows(0) throw IndexOutOfRangeException.
    ''' </summary>
    Public Function GetByPrimaryKey(LoginID As Integer) As Common.Business.Login
        Dim dt As DataTable
        Dim dr As DataRow

        Dim sqlSb As New System.Text.StringBuilder
        sqlSb.Append("SELECT * FROM [Logins] WHERE ")
        sqlSb.Append(" [LoginID]=" & LoginID.ToString())
        dt = AccessDb.GetDataTable(sqlSb.ToString())

        dr = Nothing
        dr = dt.Rows(0)

        Dim biz As New Common.Business.Login
        biz.LoginID = dbUtility.NullToZero(dr("LoginID"))
        biz.Answer = dbUtility.NullToString(dr("Answer"))
        biz.DateStamp = dbUtility.NullToDate(dr("DateStamp"))
        biz.IsReset = dbUtility.NullToBool(dr("IsReset"))
        biz.Password = dbUtility.NullToString(dr("Password"))
        biz.Question = dbUtility.NullToString(dr("Question"))
        biz.UserID = dbUtility.NullToZero(dr("UserID"))

        Return biz
    End Function

    ''' <summary>
    ''' The caller's condition is appended verbatim after WHERE, so "[UserID]=5" returns that user's
    ''' logins. No match gives an empty list.
    ''' </summary>
    Public Function GetLoginsWhere(WhereSQL As String) As List(Of Common.Business.Login)
        Dim dt As DataTable
        Dim row As Integer
        Dim bizList As List(Of Common.Business.Login)
        Dim dr As DataRow

        Dim sqlSb As New System.Text.StringBuilder
        sqlSb.Append("SELECT * FROM [Logins] WHERE ")
        sqlSb.Append(WhereSql)
        dt = AccessDb.GetDataTable(sqlSb.ToString())

        dr = Nothing
        bizList = new List(Of Common.Business.Login)

        For row=0 To dt.Rows.Count - 1
            dr = dt.Rows(row)

            Dim biz As New Common.Business.Login
            biz.LoginID = dbUtility.NullToZero(dr("LoginID"))
            biz.Answer = dbUtility.NullToString(dr("Answer"))
            biz.DateStamp = dbUtility.NullToDate(dr("DateStamp"))
            biz.IsReset = dbUtility.NullToBool(dr("IsReset"))
            biz.Password = dbUtility.NullToString(dr("Password"))
            biz.Question = dbUtility.NullToString(dr("Question"))
            biz.UserID = dbUtility.NullToZero(dr("UserID"))

            bizList.Add(biz)
        Next

        Return bizList
    End Function

    ''' <summary>
    ''' Fills a new Schema.LoginTable instead of a list. Each row is created with NewLoginRow and
    ''' added with AddLoginRow only after its fields are set.
    ''' </summary>
    Public Function GetLoginTableWhere(WhereSQL As String) As Schema.LoginTable
        Dim dt As DataTable
        Dim row As Integer
        Dim bizTable As Schema.LoginTable
        Dim dr As DataRow

        Dim sqlSb As New System.Text.StringBuilder
        sqlSb.Append("SELECT * FROM [Logins] WHERE ")
        sqlSb.Append(WhereSql)
        dt = AccessDb.GetDataTable(sqlSb.ToString())

        dr = Nothing
        bizTable = new Schema.LoginTable
        Dim biz as Schema.LoginRow = Nothing

        For row=0 To dt.Rows.Count - 1
            dr = dt.Rows(row)

            biz = bizTable.NewLoginRow
            biz.LoginID = dbUtility.NullToZero(dr("LoginID"))
            biz.Answer = dbUtility.NullToString(dr("Answer"))
            biz.DateStamp = dbUtility.NullToDate(dr("DateStamp"))
            biz.IsReset = dbUtility.NullToBool(dr("IsReset"))
            biz.Password = dbUtility.NullToString(dr("Password"))
            biz.Question = dbUtility.NullToString(dr("Question"))
            biz.UserID = dbUtility.NullToZero(dr("UserID"))

            bizTable.AddLoginRow(biz)
        Next

        Return bizTable
    End Function

    ''' <summary>
    ''' Unfiltered read in which every [Logins] record becomes one Login object.
    ''' </summary>
    Public Function GetAllLogins() As List(Of Common.Business.Login)
        Dim dt As DataTable
        Dim row As Integer
        Dim bizList As List(Of Common.Business.Login)
        Dim dr As DataRow

        Dim sqlSb As New System.Text.StringBuilder
        sqlSb.Append("SELECT * FROM [Logins]")
        dt = AccessDb.GetDataTable(sqlSb.ToString())

        dr = Nothing
        bizList = new List(Of Common.Business.Login)

        For row=0 To dt.Rows.Count - 1
            dr = dt.Rows(row)

            Dim biz As New Common.Business.Login
            biz.LoginID = dbUtility.NullToZero(dr("LoginID"))
            biz.Answer = dbUtility.NullToString(dr("Answer"))
            biz.DateStamp = dbUtility.NullToDate(dr("DateStamp"))
            biz.IsReset = dbUtility.NullToBool(dr("IsReset"))
            biz.Password = dbUtility.NullToString(dr("Password"))
            biz.Question = dbUtility.NullToString(dr("Question"))
            biz.UserID = dbUtility.NullToZero(dr("UserID"))

            bizList.Add(biz)
        Next

        Return bizList
    End Function

    ''' <summary>
    ''' LoginID is left out of the column list so the database assigns it. The result is whatever
    ''' AccessDb.Insert returns for this statement.
    ''' </summary>
    Public Function Insert(biz As Common.Business.Login) As Integer
        Dim sqlString As String

        Dim sqlSb As New System.Text.StringBuilder
        sqlSb.Append("INSERT INTO [Logins] ( ")
        sqlSb.Append("[Answer], ")
        sqlSb.Append("[DateStamp], ")
        sqlSb.Append("[IsReset], ")
        sqlSb.Append("[Password], ")
        sqlSb.Append("[Question], ")
        sqlSb.Append("[UserID] ")
        sqlSb.Append(") VALUES ( ")
        ' Answer, Password and Question are double-quoted with inner double quotes doubled, so
        ' pa"ss becomes "pa""ss".
        sqlSb.Append("""" & biz.Answer.ToString().Replace("""", """""") & """")
        sqlSb.Append(", ")
        ' DateStamp uses DateTime.ToString() with no format, so its text follows the current
        ' culture rather than the fixed pattern LogDAO uses.
        sqlSb.Append("'" & biz.DateStamp.ToString() & "'")
        sqlSb.Append(", ")
        ' IsReset is written without quotes as the Boolean's ToString result, which is True or
        ' False.
        sqlSb.Append("" & biz.IsReset.ToString() & "")
        sqlSb.Append(", ")
        sqlSb.Append("""" & biz.Password.ToString().Replace("""", """""") & """")
        sqlSb.Append(", ")
        sqlSb.Append("""" & biz.Question.ToString().Replace("""", """""") & """")
        sqlSb.Append(", ")
        sqlSb.Append("'" & biz.UserID.ToString() & "'")
        sqlSb.Append(")")

        sqlString = sqlSb.ToString()

        Return AccessDb.Insert(sqlString, True)
    End Function

    ''' <summary>
    ''' Rewrites all six data columns of the login whose LoginID equals biz.LoginID, formatting each
    ''' value exactly as Insert does.
    ''' </summary>
    Public Sub Update(biz As Common.Business.Login)
        Dim sqlString As string

        Dim sqlSb As New System.Text.StringBuilder
        sqlSb.Append("UPDATE [Logins] ")
        sqlSb.Append(" SET ")
        sqlSb.Append(" [Answer]=""" & biz.Answer.ToString().Replace("""", """""") & """, ")
        sqlSb.Append(" [DateStamp]='" & biz.DateStamp.ToString() & "', ")
        ' Writes an unquoted True or False, matching the form Insert uses.
        sqlSb.Append(" [IsReset]=" & biz.IsReset.ToString() & ", ")
        sqlSb.Append(" [Password]=""" & biz.Password.ToString().Replace("""", """""") & """, ")
        sqlSb.Append(" [Question]=""" & biz.Question.ToString().Replace("""", """""") & """, ")
        sqlSb.Append(" [UserID]='" & biz.UserID.ToString() & "' ")
        sqlSb.Append(" WHERE [LoginID]=" & biz.LoginID.ToString())

        sqlString = sqlSb.ToString()

        AccessDb.Update(sqlString)
    End Sub

    ''' <summary>
    ''' Deletes one login by key through GetDataTable, the same call used for queries.
    ''' </summary>
    Public Sub Delete(LoginID As Integer)
        Try
            Dim sqlString As string

            Dim sqlSb As New System.Text.StringBuilder
            sqlSb.Append("DELETE * FROM [Logins] WHERE ")
            sqlSb.Append(" [LoginID]=" & LoginID.ToString())

            sqlString = sqlSb.ToString()

            AccessDb.GetDataTable(sqlString)
        Catch ex As Exception
            ' A bare Throw passes the original exception and its stack trace on to the caller.
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Every row matching the verbatim WhereSQL condition is deleted.
    ''' </summary>
    Public Sub DeleteWhere(WhereSQL As String)
        Dim sqlString As String

        Dim sqlSb As New System.Text.StringBuilder
        sqlSb.Append("DELETE * FROM [Logins] WHERE ")
        sqlSb.Append(WhereSQL)

        sqlString = sqlSb.ToString()

        AccessDb.GetDataTable(sqlString)
    End Sub

    ''' <summary>
    ''' Counts by loading all [Logins] rows and returning how many the DataTable holds.
    ''' </summary>
    Public Function Count() As Integer
      Dim dt As DataTable
      Dim sqlSb As New System.Text.StringBuilder
      sqlSb.Append("SELECT * FROM [Logins]")
      dt = AccessDb.GetDataTable(sqlSb.ToString())
      Return dt.Rows.Count
    End Function

End Class
End Namespace
