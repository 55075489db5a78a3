Namespace Database.Access
''' <summary>
''' Every method builds one SQL statement for the [Logs] table in a StringBuilder and hands it to
''' AccessDb. Read methods then copy each DataRow column through dbUtility calls into a business
''' object or a typed-schema row. Because of this, the seven mapped columns must stay in step across
''' all four readers and both writers.
''' </summary>
Public Class LogDAO

#Region " Class Member Declarations "
#End Region

    Public Sub New()
        InitializeClass()
    End Sub

    Private Sub InitializeClass()
    End Sub

    ''' <summary>
    ''' Looks up one log by key. For example, LogID 42 sends "SELECT * FROM [Logs] WHERE
    ''' [LogID]=42". The key is an Integer, so only its digits reach the SQL text.
    ''' </summary>
    Public Function GetByPrimaryKey(LogID As Integer) As Common.Business.Log
        Dim dt As DataTable
        Dim dr As DataRow

        Dim sqlSb As New System.Text.StringBuilder
        sqlSb.Append("SELECT * FROM [Logs] WHERE ")
        sqlSb.Append(" [LogID]=" & LogID.ToString())
        dt = AccessDb.GetDataTable(sqlSb.ToString())

        dr = Nothing
        ' Only the first returned row is read. When no row matches, Rows(0) throws
        ' IndexOutOfRangeException instead of the method returning Nothing.
        dr = dt.Rows(0)

        Dim biz As New Common.Business.Log
        biz.LogID = dbUtility.NullToZero(dr("LogID"))
        biz.DateStamp = dbUtility.NullToDate(dr("DateStamp"))
        biz.Description = dbUtility.NullToString(dr("Description"))
        biz.DocumentID = dbUtility.NullToZero(dr("DocumentID"))
        biz.LogTypeID = dbUtility.NullToZero(dr("LogTypeID"))
        biz.Name = dbUtility.NullToString(dr("Name"))
        biz.UserID = dbUtility.NullToZero(dr("UserID"))

        Return biz
    End Function

    ''' <summary>
    ''' WhereSQL is appended verbatim after WHERE, so the caller must pass a complete condition in
    ''' the database's own syntax, for example "[UserID]=5". An empty string leaves the statement
    ''' ending in WHERE.
    ''' </summary>
    Public Function GetLogsWhere(WhereSQL As String) As List(Of Common.Business.Log)
        Dim dt As DataTable
        Dim row As Integer
        Dim bizList As List(Of Common.Business.Log)
        Dim dr As DataRow

        Dim sqlSb As New System.Text.StringBuilder
        sqlSb.Append("SELECT * FROM [Logs] WHERE ")
        sqlSb.Append(WhereSql)
        dt = AccessDb.GetDataTable(sqlSb.ToString())

        dr = Nothing
        bizList = new List(Of Common.Business.Log)

        ' With no matching rows the loop runs from 0 to -1, which is zero times, and an empty list
        ' is returned rather than Nothing.
        For row=0 To dt.Rows.Count - 1
            dr = dt.Rows(row)

            Dim biz As New Common.Business.Log
            biz.LogID = dbUtility.NullToZero(dr("LogID"))
            biz.DateStamp = dbUtility.NullToDate(dr("DateStamp"))
            biz.Description = dbUtility.NullToString(dr("Description"))
            biz.DocumentID = dbUtility.NullToZero(dr("DocumentID"))
            biz.LogTypeID = dbUtility.NullToZero(dr("LogTypeID"))
            biz.Name = dbUtility.NullToString(dr("Name"))
            biz.UserID = dbUtility.NullToZero(dr("UserID"))

            bizList.Add(biz)
        Next

        Return bizList
    End Function

    ''' <summary>
    ''' Runs the same query as GetLogsWhere, but returns the results as typed rows of a new
    ''' Schema.LogTable instead of business objects.
    ''' </summary>
    Public Function GetLogTableWhere(WhereSQL As String) As Schema.LogTable
        Dim dt As DataTable
        Dim row As Integer
        Dim bizTable As Schema.LogTable
        Dim dr As DataRow

        Dim sqlSb As New System.Text.StringBuilder
        sqlSb.Append("SELECT * FROM [Logs] WHERE ")
        sqlSb.Append(WhereSql)
        dt = AccessDb.GetDataTable(sqlSb.ToString())

        dr = Nothing
        bizTable = new Schema.LogTable
        Dim biz as Schema.LogRow = Nothing

        For row=0 To dt.Rows.Count - 1
            dr = dt.Rows(row)

            ' Each row is created from bizTable and filled before AddLogRow adds it, so it joins
            ' the table with every field already set.
            biz = bizTable.NewLogRow
            biz.LogID = dbUtility.NullToZero(dr("LogID"))
            biz.DateStamp = dbUtility.NullToDate(dr("DateStamp"))
            biz.Description = dbUtility.NullToString(dr("Description"))
            biz.DocumentID = dbUtility.NullToZero(dr("DocumentID"))
            biz.LogTypeID = dbUtility.NullToZero(dr("LogTypeID"))
            biz.Name = dbUtility.NullToString(dr("Name"))
            biz.UserID = dbUtility.NullToZero(dr("UserID"))

            bizTable.AddLogRow(biz)
        Next

        Return bizTable
    End Function

    ''' <summary>
    ''' Reads the whole table with no filter, and each record becomes a new Log object in the order
    ''' the query returns them.
    ''' </summary>
    Public Function GetAllLogs() As List(Of Common.Business.Log)
        Dim dt As DataTable
        Dim row As Integer
        Dim bizList As List(Of Common.Business.Log)
        Dim dr As DataRow

        Dim sqlSb As New System.Text.StringBuilder
        sqlSb.Append("SELECT * FROM [Logs]")
        dt = AccessDb.GetDataTable(sqlSb.ToString())

        dr = Nothing
        bizList = new List(Of Common.Business.Log)

        For row=0 To dt.Rows.Count - 1
            dr = dt.Rows(row)

            Dim biz As New Common.Business.Log
            biz.LogID = dbUtility.NullToZero(dr("LogID"))
            biz.DateStamp = dbUtility.NullToDate(dr("DateStamp"))
            biz.Description = dbUtility.NullToString(dr("Description"))
            biz.DocumentID = dbUtility.NullToZero(dr("DocumentID"))
            biz.LogTypeID = dbUtility.NullToZero(dr("LogTypeID"))
            biz.Name = dbUtility.NullToString(dr("Name"))
            biz.UserID = dbUtility.NullToZero(dr("UserID"))

            bizList.Add(biz)
        Next

        Return bizList
    End Function

    ''' <summary>
    ''' LogID is not in the column list, so the database supplies it. The value returned is whatever
    ''' AccessDb.Insert gives back for this statement when its second argument is True.
    ''' </summary>
    Public Function Insert(biz As Common.Business.Log) As Integer
        Dim sqlString As String

        Dim sqlSb As New System.Text.StringBuilder
        sqlSb.Append("INSERT INTO [Logs] ( ")
        sqlSb.Append("[DateStamp], ")
        sqlSb.Append("[Description], ")
        sqlSb.Append("[DocumentID], ")
        sqlSb.Append("[LogTypeID], ")
        sqlSb.Append("[Name], ")
        sqlSb.Append("[UserID] ")
        sqlSb.Append(") VALUES ( ")
        ' DateStamp is written in single quotes with the fixed invariant pattern yyyy-MM-dd
        ' HH:mm:ss, so the text does not change with the thread culture.
        sqlSb.Append("'" & biz.DateStamp.ToString("yyyy-MM-dd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "'")
        sqlSb.Append(", ")
        ' Text fields go in double quotes with each embedded double quote doubled. For example,
        ' say "hi" becomes "say ""hi""", so an embedded quote does not end the literal.
        sqlSb.Append("""" & biz.Description.ToString().Replace("""", """""") & """")
        sqlSb.Append(", ")
        ' Each ID is written inside single quotes, so DocumentID 7 becomes '7'.
        sqlSb.Append("'" & biz.DocumentID.ToString() & "'")
        sqlSb.Append(", ")
        sqlSb.Append("'" & biz.LogTypeID.ToString() & "'")
        sqlSb.Append(", ")
        sqlSb.Append("""" & biz.Name.ToString().Replace("""", """""") & """")
        sqlSb.Append(", ")
        sqlSb.Append("'" & biz.UserID.ToString() & "'")
        sqlSb.Append(")")

        sqlString = sqlSb.ToString()

        Return AccessDb.Insert(sqlString, True)
    End Function

    ''' <summary>
    ''' Overwrites all six data columns of the record whose LogID equals biz.LogID. If no record has
    ''' that key, the statement changes nothing.
    ''' </summary>
    Public Sub Update(biz As Common.Business.Log)
        Dim sqlString As string

        Dim sqlSb As New System.Text.StringBuilder
        sqlSb.Append("UPDATE [Logs] ")
        sqlSb.Append(" SET ")
        ' Uses the same invariant date pattern and quote doubling as Insert, so updated values are
        ' stored in the same form as inserted ones.
        sqlSb.Append(" [DateStamp]='" & biz.DateStamp.ToString("yyyy-MM-dd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "', ")
        sqlSb.Append(" [Description]=""" & biz.Description.ToString().Replace("""", """""") & """, ")
        sqlSb.Append(" [DocumentID]='" & biz.DocumentID.ToString() & "', ")
        sqlSb.Append(" [LogTypeID]='" & biz.LogTypeID.ToString() & "', ")
        sqlSb.Append(" [Name]=""" & biz.Name.ToString().Replace("""", """""") & """, ")
        sqlSb.Append(" [UserID]='" & biz.UserID.ToString() & "' ")
        sqlSb.Append(" WHERE [LogID]=" & biz.LogID.ToString())

        sqlString = sqlSb.ToString()

        AccessDb.Update(sqlString)
    End Sub

    ''' <summary>
    ''' Deletes by key, so LogID 42 gives "DELETE * FROM [Logs] WHERE  [LogID]=42". The DELETE *
    ''' form is Access SQL syntax.
    ''' </summary>
    Public Sub Delete(LogID As Integer)
        Try
            Dim sqlString As string

            Dim sqlSb As New System.Text.StringBuilder
            sqlSb.Append("DELETE * FROM [Logs] WHERE ")
            sqlSb.Append(" [LogID]=" & LogID.ToString())

            sqlString = sqlSb.ToString()

            ' The statement runs through GetDataTable, the same call used for queries, and the
            ' returned table is discarded.
            AccessDb.GetDataTable(sqlString)
        Catch ex As Exception
            ' pass the error on to the caller
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' WhereSQL is appended verbatim and must be a full condition. Every row it matches is removed.
    ''' </summary>
    Public Sub DeleteWhere(WhereSQL As String)
        Dim sqlString As String

        Dim sqlSb As New System.Text.StringBuilder
        sqlSb.Append("DELETE * FROM [Logs] WHERE ")
        sqlSb.Append(WhereSQL)

        sqlString = sqlSb.ToString()

        AccessDb.GetDataTable(sqlString)
    End Sub

    ''' <summary>
    ''' Returns the row count by loading every record of [Logs] and counting the rows in the
    ''' DataTable.
    ''' </summary>
    Public Function Count() As Integer
      Dim dt As DataTable
      Dim sqlSb As New System.Text.StringBuilder
      sqlSb.Append("SELECT * FROM [Logs]")
      dt = AccessDb.GetDataTable(sqlSb.ToString())
      Return dt.Rows.Count
    End Function

End Class
End Namespace
