Namespace Database.Access
''' <summary>
''' Follows the same pattern as LogDAO for the [LogTypes] table, which maps only LogTypeID and Name.
''' It adds GetLogs, which reads the [Logs] records that belong to one type.
''' </summary>
Public Class LogTypeDAO

#Region " Class Member Declarations "
#End Region

    Public Sub New()
        InitializeClass()
    End Sub

    Private Sub InitializeClass()
    End Sub

    ''' <summary>
    ''' LogTypeID 3 sends "SELECT * FROM [LogTypes] WHERE  [LogTypeID]=3". If no row matches,
    ''' Rows(0) throws IndexOutOfRangeException.
    ''' </summary>
    Public Function GetByPrimaryKey(LogTypeID As Integer) As Common.Business.LogType
        Dim dt As DataTable
        Dim dr As DataRow

        Dim sqlSb As New System.Text.StringBuilder
        sqlSb.Append("SELECT * FROM [LogTypes] WHERE ")
        sqlSb.Append(" [LogTypeID]=" & LogTypeID.ToString())
        dt = AccessDb.GetDataTable(sqlSb.ToString())

        dr = Nothing
        dr = dt.Rows(0)

        Dim biz As New Common.Business.LogType
        biz.LogTypeID = dbUtility.NullToZero(dr("LogTypeID"))
        biz.Name = dbUtility.NullToString(dr("Name"))

        Return biz
    End Function

    ''' <summary>
    ''' WhereSQL is appended verbatim after WHERE and must be a complete condition such as
    ''' "[LogTypeID]&gt;2". No match yields an empty list.
    ''' </summary>
    Public Function GetLogTypesWhere(WhereSQL As String) As List(Of Common.Business.LogType)
        Dim dt As DataTable
        Dim row As Integer
        Dim bizList As List(Of Common.Business.LogType)
        Dim dr As DataRow

        Dim sqlSb As New System.Text.StringBuilder
        sqlSb.Append("SELECT * FROM [LogTypes] WHERE ")
        sqlSb.Append(WhereSql)
        dt = AccessDb.GetDataTable(sqlSb.ToString())

        dr = Nothing
        bizList = new List(Of Common.Business.LogType)

        For row=0 To dt.Rows.Count - 1
            dr = dt.Rows(row)

            Dim biz As New Common.Business.LogType
            biz.LogTypeID = dbUtility.NullToZero(dr("LogTypeID"))
            biz.Name = dbUtility.NullToString(dr("Name"))

            bizList.Add(biz)
        Next

        Return bizList
    End Function

    ''' <summary>
    ''' Typed-table variant of GetLogTypesWhere. Each row is built with NewLogTypeRow, filled, and
    ''' only then added with AddLogTypeRow.
    ''' </summary>
    Public Function GetLogTypeTableWhere(WhereSQL As String) As Schema.LogTypeTable
        Dim dt As DataTable
        Dim row As Integer
        Dim bizTable As Schema.LogTypeTable
        Dim dr As DataRow

        Dim sqlSb As New System.Text.StringBuilder
        sqlSb.Append("SELECT * FROM [LogTypes] WHERE ")
        sqlSb.Append(WhereSql)
        dt = AccessDb.GetDataTable(sqlSb.ToString())

        dr = Nothing
        bizTable = new Schema.LogTypeTable
        Dim biz as Schema.LogTypeRow = Nothing

        For row=0 To dt.Rows.Count - 1
            dr = dt.Rows(row)

            biz = bizTable.NewLogTypeRow
            biz.LogTypeID = dbUtility.NullToZero(dr("LogTypeID"))
            biz.Name = dbUtility.NullToString(dr("Name"))

            bizTable.AddLogTypeRow(biz)
        Next

        Return bizTable
    End Function

    ''' <summary>
    ''' Unfiltered read of [LogTypes], so an empty table gives an empty list.
    ''' </summary>
    Public Function GetAllLogTypes() As List(Of Common.Business.LogType)
        Dim dt As DataTable
        Dim row As Integer
        Dim bizList As List(Of Common.Business.LogType)
        Dim dr As DataRow

        Dim sqlSb As New System.Text.StringBuilder
        sqlSb.Append("SELECT * FROM [LogTypes]")
        dt = AccessDb.GetDataTable(sqlSb.ToString())

        dr = Nothing
        bizList = new List(Of Common.Business.LogType)

        For row=0 To dt.Rows.Count - 1
            dr = dt.Rows(row)

            Dim biz As New Common.Business.LogType
            biz.LogTypeID = dbUtility.NullToZero(dr("LogTypeID"))
            biz.Name = dbUtility.NullToString(dr("Name"))

            bizList.Add(biz)
        Next

        Return bizList
    End Function

    ''' <summary>
    ''' Only Name is inserted, so LogTypeID comes from the database. The result is whatever
    ''' AccessDb.Insert returns with True as its second argument.
    ''' </summary>
    Public Function Insert(biz As Common.Business.LogType) As Integer
        Dim sqlString As String

        Dim sqlSb As New System.Text.StringBuilder
        sqlSb.Append("INSERT INTO [LogTypes] ( ")
        sqlSb.Append("[Name] ")
        sqlSb.Append(") VALUES ( ")
        ' Name goes in double quotes with embedded double quotes doubled, so A"B becomes "A""B".
        sqlSb.Append("""" & biz.Name.ToString().Replace("""", """""") & """")
        sqlSb.Append(")")

        sqlString = sqlSb.ToString()

        Return AccessDb.Insert(sqlString, True)
    End Function

    ''' <summary>
    ''' Rewrites only Name for the row whose LogTypeID equals biz.LogTypeID. LogTypeID itself is
    ''' never changed.
    ''' </summary>
    Public Sub Update(biz As Common.Business.LogType)
        Dim sqlString As string

        Dim sqlSb As New System.Text.StringBuilder
        sqlSb.Append("UPDATE [LogTypes] ")
        sqlSb.Append(" SET ")
        sqlSb.Append(" [Name]=""" & biz.Name.ToString().Replace("""", """""") & """ ")
        sqlSb.Append(" WHERE [LogTypeID]=" & biz.LogTypeID.ToString())

        sqlString = sqlSb.ToString()

        AccessDb.Update(sqlString)
    End Sub

    ''' <summary>
    ''' Removes one type by key through GetDataTable. A bare Throw keeps the original stack trace.
    ''' </summary>
    Public Sub Delete(LogTypeID As Integer)
        Try
            Dim sqlString As string

            Dim sqlSb As New System.Text.StringBuilder
            sqlSb.Append("DELETE * FROM [LogTypes] WHERE ")
            sqlSb.Append(" [LogTypeID]=" & LogTypeID.ToString())

            sqlString = sqlSb.ToString()

            AccessDb.GetDataTable(sqlString)
        Catch ex As Exception
            ' pass the error on to the caller
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Deletes every [LogTypes] row matched by the verbatim WhereSQL condition.
    ''' </summary>
    Public Sub DeleteWhere(WhereSQL As String)
        Dim sqlString As String

        Dim sqlSb As New System.Text.StringBuilder
        sqlSb.Append("DELETE * FROM [LogTypes] WHERE ")
        sqlSb.Append(WhereSQL)

        sqlString = sqlSb.ToString()

        AccessDb.GetDataTable(sqlString)
    End Sub

	''' <summary>
	''' Lists the logs of one type, reading only biz.LogTypeID. For example, 3 gives "SELECT * FROM
	''' [Logs]  WHERE  [Logs].[LogTypeID]=3".
	''' </summary>
	Public Function GetLogs(biz As Common.Business.LogType) As System.Collections.Generic.List(Of Common.Business.Log)
		Dim dt As DataTable
		Dim row As Integer
		Dim bizList As List(Of Common.Business.Log)

		Dim LogID As Integer
		Dim DateStamp As Date
		Dim Description As String
		Dim DocumentID As Integer
		Dim LogTypeID As Integer
		Dim Name As String
		Dim UserID As Integer

		Dim dr As DataRow

		Dim sqlSb As New System.Text.StringBuilder
		sqlSb.Append("SELECT * FROM [Logs] ")
		sqlSb.Append(" WHERE ")
		sqlSb.Append(" [Logs].[LogTypeID]=" & biz.LogTypeID.ToString())
		dt = AccessDb.GetDataTable(sqlSb.ToString())

		bizList = new System.Collections.Generic.List(Of Common.Business.Log)

		For row=0 To dt.Rows.Count - 1
			dr = dt.Rows(row)

			' Columns are read into locals and passed to the seven-argument Log constructor in the
			' order LogID, DateStamp, Description, DocumentID, LogTypeID, Name, UserID. That order
			' must match the constructor's parameters.
			LogID = dbUtility.NullToZero(dr("LogID"))
			DateStamp = dbUtility.NullToDate(dr("DateStamp"))
			Description = dbUtility.NullToString(dr("Description"))
			DocumentID = dbUtility.NullToZero(dr("DocumentID"))
			LogTypeID = dbUtility.NullToZero(dr("LogTypeID"))
			Name = dbUtility.NullToString(dr("Name"))
			UserID = dbUtility.NullToZero(dr("UserID"))

			bizList.Add(new Common.Business.Log(LogID, DateStamp, Description, DocumentID, LogTypeID, Name, UserID))
		Next

		Return bizList 
	End Function

    ''' <summary>
    ''' Counts by loading every [LogTypes] row and returning the DataTable row count.
    ''' </summary>
    Public Function Count() As Integer
      Dim dt As DataTable
      Dim sqlSb As New System.Text.StringBuilder
      sqlSb.Append("SELECT * FROM [LogTypes]")
      dt = AccessDb.GetDataTable(sqlSb.ToString())
      Return dt.Rows.Count
    End Function

End Class
End Namespace
