Option Explicit On

Imports System.Text
Imports System.Collections.Generic

Namespace Database.Access
''' <summary>
''' Maps rows of the [Documents] table to Common.Business.Document objects and typed Schema rows,
''' and writes them back, by building SQL text and passing it to AccessDb. The same eleven-column
''' mapping is repeated in every reader and again in Insert and Update, so a column change must be
''' made in each of them.
''' </summary>
Public Class DocumentDAO

    ''' <summary>
    ''' InitializeClass has an empty body, so constructing the DAO opens nothing and holds no state;
    ''' each method works only through its own query.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        InitializeClass()
    End Sub

    Private Sub InitializeClass()

    End Sub

    ''' <summary>
    ''' Builds an equality filter on the key from the integer's text, so for DocumentID 42 the query
    ''' ends with [DocumentID]=42.
    ''' </summary>
    Public Function GetByPrimaryKey(ByVal DocumentID As Integer) As Common.Business.Document

        ' Build Select Query 
        Dim sqlQuery As New StringBuilder
        sqlQuery.Append("SELECT * FROM [Documents] WHERE ")
        sqlQuery.Append(" [DocumentID]=" & DocumentID.ToString)

        ' Run Query 
        Dim dt As DataTable = AccessDb.GetDataTable(sqlQuery.ToString)

        ' Instantiate Row
        Dim dr As DataRow = Nothing

        ' Get Row from Table 
        If dt.Rows.Count = 0 Then
            ' A key with no row yields Nothing rather than an exception, so callers must check the
            ' result before using it.
            Return Nothing
        End If
        ' Only the first row is read; if the filter ever matched more than one row, the rest would
        ' be ignored.
        dr = dt.Rows(0)

        ' Read First Row Into Business Object 
        Dim biz As New Common.Business.Document
        With biz
            ' Each column goes through the matching dbUtility converter before assignment; the
            ' column names must match the [Documents] table exactly or the DataRow indexer throws.
            .DocumentID = dbUtility.NullToZero(dr("DocumentID"))
            .Comments = dbUtility.NullToString(dr("Comments"))
            .DateStamp = dbUtility.NullToDate(dr("DateStamp"))
            .DocumentTypeID = dbUtility.NullToZero(dr("DocumentTypeID"))
            .EmployeeID = dbUtility.NullToZero(dr("EmployeeID"))
            .ExpirationDate = dbUtility.NullToDate(dr("ExpirationDate"))
            .FileURL = dbUtility.NullToString(dr("FileURL"))
            .IsValid = dbUtility.NullToBool(dr("IsValid"))
            .IsVoid = dbUtility.NullToBool(dr("IsVoid"))
            .Name = dbUtility.NullToString(dr("Name"))
            .Number = dbUtility.NullToString(dr("Number"))
        End With

        Return biz

    End Function

    ''' <summary>
    ''' WhereSQL is appended verbatim after WHERE, so the caller passes only the condition, e.g.
    ''' "[EmployeeID]=5"; an empty string leaves a bare WHERE, which is not valid SQL.
    ''' </summary>
    Public Function GetDocumentsWhere(ByVal WhereSQL As String) As List(Of Common.Business.Document)

        ' Instantiate Row 
        Dim dr As DataRow = Nothing

        ' Build Select Query 
        Dim sqlQuery As New StringBuilder
        sqlQuery.Append("SELECT * FROM [Documents] WHERE ")
        sqlQuery.Append(WhereSQL)

        ' Run Query 
        Dim dt As DataTable = AccessDb.GetDataTable(sqlQuery.ToString)

        ' Read Table Into Business Object 
        Dim records As New List(Of Common.Business.Document)
        ' An empty result gives Rows.Count - 1 = -1, so the loop body never runs and an empty
        ' list, not Nothing, is returned.
        For i As Integer = 0 To dt.Rows.Count - 1
            ' A new Document is created on every pass; reusing one instance would make every list
            ' entry the same object.
            Dim biz As New Common.Business.Document
            dr = dt.Rows(i)

            ' Extract Row Into Business Object 
            With biz
                .DocumentID = dbUtility.NullToZero(dr("DocumentID"))
                .Comments = dbUtility.NullToString(dr("Comments"))
                .DateStamp = dbUtility.NullToDate(dr("DateStamp"))
                .DocumentTypeID = dbUtility.NullToZero(dr("DocumentTypeID"))
                .EmployeeID = dbUtility.NullToZero(dr("EmployeeID"))
                .ExpirationDate = dbUtility.NullToDate(dr("ExpirationDate"))
                .FileURL = dbUtility.NullToString(dr("FileURL"))
                .IsValid = dbUtility.NullToBool(dr("IsValid"))
                .IsVoid = dbUtility.NullToBool(dr("IsVoid"))
                .Name = dbUtility.NullToString(dr("Name"))
                .Number = dbUtility.NullToString(dr("Number"))
            End With
            records.Add(biz)
        Next

        Return records

    End Function

    ''' <summary>
    ''' Runs the same query as GetDocumentsWhere but copies the rows into a Schema.DocumentTable
    ''' instead of a list of business objects.
    ''' </summary>
    Public Function GetDocumentTableWhere(ByVal WhereSQL As String) As Schema.DocumentTable

        ' Instantiate Row 
        Dim dr As DataRow = Nothing

        ' Build Select Query 
        Dim sqlQuery As New StringBuilder
        sqlQuery.Append("SELECT * FROM [Documents] WHERE ")
        sqlQuery.Append(WhereSQL)

        ' Run Query 
        Dim dt As DataTable = AccessDb.GetDataTable(sqlQuery.ToString)

        ' Read Table Into Typed DataTable 
        Dim records As New Schema.DocumentTable
        ' rowBuffer is reassigned on each pass from NewDocumentRow, which returns a fresh row with
        ' the table's schema that is not yet part of the table.
        Dim rowBuffer As Schema.DocumentRow = Nothing
        For i As Integer = 0 To dt.Rows.Count - 1
            dr = dt.Rows(i)

            ' Extract Row Into DataRow 
            rowBuffer = records.NewDocumentRow
            With rowBuffer
                .DocumentID = dbUtility.NullToZero(dr("DocumentID"))
                .Comments = dbUtility.NullToString(dr("Comments"))
                .DateStamp = dbUtility.NullToDate(dr("DateStamp"))
                .DocumentTypeID = dbUtility.NullToZero(dr("DocumentTypeID"))
                .EmployeeID = dbUtility.NullToZero(dr("EmployeeID"))
                .ExpirationDate = dbUtility.NullToDate(dr("ExpirationDate"))
                .FileURL = dbUtility.NullToString(dr("FileURL"))
                .IsValid = dbUtility.NullToBool(dr("IsValid"))
                .IsVoid = dbUtility.NullToBool(dr("IsVoid"))
                .Name = dbUtility.NullToString(dr("Name"))
                .Number = dbUtility.NullToString(dr("Number"))
            End With
            ' Without AddDocumentRow the filled row would stay detached and be missing from the
            ' returned table.
            records.AddDocumentRow(rowBuffer)
        Next

        Return records

    End Function

    ''' <summary>
    ''' Uses the same mapping as GetDocumentsWhere with no filter, so every row in [Documents] is
    ''' loaded into memory.
    ''' </summary>
    Public Function GetAllDocuments() As List(Of Common.Business.Document)

        ' Instantiate Row 
        Dim dr As DataRow = Nothing

        ' Build Select Query 
        Dim sqlQuery As New StringBuilder
        sqlQuery.Append("SELECT * FROM [Documents]")

        ' Run Query 
        Dim dt As DataTable = AccessDb.GetDataTable(sqlQuery.ToString)

        ' Read Table Into Business Object 
        Dim records As New List(Of Common.Business.Document)
        For i As Integer = 0 To dt.Rows.Count - 1
            Dim biz As New Common.Business.Document
            dr = dt.Rows(i)

            ' Extract Row Into Business Object 
            With biz
                .DocumentID = dbUtility.NullToZero(dr("DocumentID"))
                .Comments = dbUtility.NullToString(dr("Comments"))
                .DateStamp = dbUtility.NullToDate(dr("DateStamp"))
                .DocumentTypeID = dbUtility.NullToZero(dr("DocumentTypeID"))
                .EmployeeID = dbUtility.NullToZero(dr("EmployeeID"))
                .ExpirationDate = dbUtility.NullToDate(dr("ExpirationDate"))
                .FileURL = dbUtility.NullToString(dr("FileURL"))
                .IsValid = dbUtility.NullToBool(dr("IsValid"))
                .IsVoid = dbUtility.NullToBool(dr("IsVoid"))
                .Name = dbUtility.NullToString(dr("Name"))
                .Number = dbUtility.NullToString(dr("Number"))
            End With
            records.Add(biz)
        Next

        Return records

    End Function

    ''' <summary>
    ''' DocumentID is left out of the column list so the database assigns the key; the VALUES below
    ''' must stay in the same order as these ten columns.
    ''' </summary>
    Public Function Insert(ByVal biz As Common.Business.Document) As Integer

        ' Build Insert Query 
        Dim sqlQuery As New StringBuilder
        sqlQuery.Append("INSERT INTO [Documents] ( ")
        sqlQuery.Append("[Comments], ")
        sqlQuery.Append("[DateStamp], ")
        sqlQuery.Append("[DocumentTypeID], ")
        sqlQuery.Append("[EmployeeID], ")
        sqlQuery.Append("[ExpirationDate], ")
        sqlQuery.Append("[FileURL], ")
        sqlQuery.Append("[IsValid], ")
        sqlQuery.Append("[IsVoid], ")
        sqlQuery.Append("[Name], ")
        sqlQuery.Append("[Number] ")

        sqlQuery.Append(") VALUES ( ")
        ' Text fields are wrapped in double quotes with any embedded double quote doubled, so a
        ' Comments value of a"b is written as "a""b". Calling ToString on a Nothing string throws,
        ' so the text properties must be set before Insert.
        sqlQuery.Append(Chr(34) & biz.Comments.ToString.Replace("""", """""") & Chr(34))
        sqlQuery.Append(", ")
        ' Dates are formatted with the invariant culture as yyyy-MM-dd HH:mm:ss inside single
        ' quotes, so the text does not change with the thread's culture settings.
        sqlQuery.Append("'" & biz.DateStamp.ToString("yyyy-MM-dd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "'")
        sqlQuery.Append(", ")
        ' The numeric IDs are written as quoted text, e.g. '7', rather than as bare numbers.
        sqlQuery.Append("'" & biz.DocumentTypeID.ToString & "'")
        sqlQuery.Append(", ")
        sqlQuery.Append("'" & biz.EmployeeID.ToString & "'")
        sqlQuery.Append(", ")
        sqlQuery.Append("'" & biz.ExpirationDate.ToString("yyyy-MM-dd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "'")
        sqlQuery.Append(", ")
        sqlQuery.Append(Chr(34) & biz.FileURL.ToString.Replace("""", """""") & Chr(34))
        sqlQuery.Append(", ")
        ' Boolean.ToString yields True or False, which is written unquoted as a literal.
        sqlQuery.Append(biz.IsValid.ToString)
        sqlQuery.Append(", ")
        sqlQuery.Append(biz.IsVoid.ToString)
        sqlQuery.Append(", ")
        sqlQuery.Append(Chr(34) & biz.Name.ToString.Replace("""", """""") & Chr(34))
        sqlQuery.Append(", ")
        sqlQuery.Append(Chr(34) & biz.Number.ToString.Replace("""", """""") & Chr(34))
        sqlQuery.Append(")")

        ' Run Query and Return The AutoNumber
        Return AccessDb.Insert(sqlQuery.ToString, True)

    End Function

    ''' <summary>
    ''' Writes all ten non-key columns using the same quoting rules as Insert. The row is chosen
    ''' only by biz.DocumentID, so an object whose DocumentID matches no row changes nothing.
    ''' </summary>
    Public Sub Update(ByVal biz As Common.Business.Document)

        ' Build Update Query 
        Dim sqlQuery As New StringBuilder
        sqlQuery.Append("UPDATE [Documents] ")
        sqlQuery.Append(" SET ")
        sqlQuery.Append(" [Comments]=" & Chr(34) & biz.Comments.ToString.Replace("""", """""") & Chr(34) & ", ")
        sqlQuery.Append(" [DateStamp]='" & biz.DateStamp.ToString("yyyy-MM-dd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "', ")
        sqlQuery.Append(" [DocumentTypeID]='" & biz.DocumentTypeID.ToString & "', ")
        sqlQuery.Append(" [EmployeeID]='" & biz.EmployeeID.ToString & "', ")
        sqlQuery.Append(" [ExpirationDate]='" & biz.ExpirationDate.ToString("yyyy-MM-dd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "', ")
        sqlQuery.Append(" [FileURL]=" & Chr(34) & biz.FileURL.ToString.Replace("""", """""") & Chr(34) & ", ")
        sqlQuery.Append(" [IsValid]=" & biz.IsValid.ToString & ", ")
        sqlQuery.Append(" [IsVoid]=" & biz.IsVoid.ToString & ", ")
        sqlQuery.Append(" [Name]=" & Chr(34) & biz.Name.ToString.Replace("""", """""") & Chr(34) & ", ")
        sqlQuery.Append(" [Number]=" & Chr(34) & biz.Number.ToString.Replace("""", """""") & Chr(34) & " ")
        ' The key is written unquoted, unlike DocumentTypeID and EmployeeID in the SET list.
        sqlQuery.Append(" WHERE [DocumentID]=" & biz.DocumentID.ToString)

        ' Run Query 
        AccessDb.Update(sqlQuery.ToString)

    End Sub

    ''' <summary>
    ''' The DELETE text is run through AccessDb.GetDataTable and its result is discarded; only the
    ''' side effect matters.
    ''' </summary>
    Public Sub Delete(ByVal DocumentID As Integer)

        Try
            ' Build Delete Query 
            Dim sqlQuery As New StringBuilder
            sqlQuery.Append("DELETE * FROM [Documents] WHERE ")
            sqlQuery.Append(" [DocumentID]=" & DocumentID.ToString)

            ' Run Query 
            AccessDb.GetDataTable(sqlQuery.ToString)

        Catch ex As Exception
            ' Throw with no argument rethrows the same exception with its original stack trace, so
            ' the Try block adds no handling.
            Throw

        End Try

    End Sub

    ''' <summary>
    ''' Follows the same verbatim WhereSQL rule as GetDocumentsWhere, without a Try block; every row
    ''' matching the condition is removed.
    ''' </summary>
    Public Sub DeleteWhere(ByVal WhereSQL As String)
        ' Build Delete Query 
        Dim sqlQuery As New StringBuilder
        sqlQuery.Append("DELETE * FROM [Documents] WHERE ")
        sqlQuery.Append(WhereSQL)

        ' Run Query 
        AccessDb.GetDataTable(sqlQuery.ToString)

    End Sub

    ''' <summary>
    ''' Reads the [Logs] rows whose DocumentID equals biz.DocumentID; no other property of biz is
    ''' used.
    ''' </summary>
    Public Function GetLogs(ByVal biz As Common.Business.Document) As List(Of Common.Business.Log)

        ' Build Select Query 
        Dim sqlQuery As New StringBuilder
        sqlQuery.Append("SELECT * FROM [Logs] ")
        sqlQuery.Append(" WHERE ")
        sqlQuery.Append(" [Logs].[DocumentID]=" & biz.DocumentID.ToString)

        ' Run Query 
        Dim dt As DataTable = AccessDb.GetDataTable(sqlQuery.ToString)

        ' Marshal Data Into List 
        Dim records As New List(Of Common.Business.Log)
        ' Each row's columns are read into locals and passed to the Log constructor by position,
        ' so the argument order must match that constructor's parameters.
        For i As Integer = 0 To dt.Rows.Count - 1

            ' Instantiate Data Row 
            Dim dr As DataRow = dt.Rows(i)

            ' Read Into Variables
            Dim LogID As Integer = dbUtility.NullToZero(dr("LogID"))
            Dim DateStamp As Date = dbUtility.NullToDate(dr("DateStamp"))
            Dim Description As String = dbUtility.NullToString(dr("Description"))
            Dim DocumentID As Integer = dbUtility.NullToZero(dr("DocumentID"))
            Dim LogTypeID As Integer = dbUtility.NullToZero(dr("LogTypeID"))
            Dim Name As String = dbUtility.NullToString(dr("Name"))
            Dim UserID As Integer = dbUtility.NullToZero(dr("UserID"))

            ' Declare New Business Object 
            Dim joinBiz As New Common.Business.Log(LogID, DateStamp, Description, DocumentID, LogTypeID, Name, UserID)

            ' Add Object To List 
            records.Add(joinBiz)

        Next

        ' Returns an empty list, not Nothing, when the document has no logs.
        Return records

    End Function

    ''' <summary>
    ''' Counts by loading every row of [Documents] and reading Rows.Count, so the cost grows with
    ''' the size of the table.
    ''' </summary>
    Public Function Count() As Integer

        ' Build SQL Query 
        Dim sqlQuery As New StringBuilder
        sqlQuery.Append("SELECT * FROM [Documents]")

        ' Run Query 
        Dim dt As DataTable = AccessDb.GetDataTable(sqlQuery.ToString)

        Return dt.Rows.Count

    End Function

End Class
End Namespace
