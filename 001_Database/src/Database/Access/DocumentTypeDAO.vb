Option Explicit On

Imports System.Text
Imports System.Collections.Generic

Namespace Database.Access
''' <summary>
''' Applies the same pattern as DocumentDAO to the [DocumentTypes] table, which is read as three
''' columns: DocumentTypeID, Description and Name. GetDocuments crosses over to [Documents] to list
''' the documents of one type.
''' </summary>
Public Class DocumentTypeDAO

    ''' <summary>
    ''' InitializeClass is empty, so construction does no work; each method builds and runs its own
    ''' query.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        InitializeClass()
    End Sub

    Private Sub InitializeClass()

    End Sub

    ''' <summary>
    ''' The key is written unquoted from the integer, e.g. [DocumentTypeID]=3. There is no row-count
    ''' check before Rows(0), so an ID with no match throws on the empty table instead of returning
    ''' Nothing as DocumentDAO.GetByPrimaryKey does.
    ''' </summary>
    Public Function GetByPrimaryKey(ByVal DocumentTypeID As Integer) As Common.Business.DocumentType

        ' Build Select Query 
        Dim sqlQuery As New StringBuilder
        sqlQuery.Append("SELECT * FROM [DocumentTypes] WHERE ")
        sqlQuery.Append(" [DocumentTypeID]=" & DocumentTypeID.ToString)

        ' Run Query 
        Dim dt As DataTable = AccessDb.GetDataTable(sqlQuery.ToString)

        ' Instantiate Row
        Dim dr As DataRow = Nothing

        ' Get Row from Table 
        dr = dt.Rows(0)

        ' Read First Row Into Business Object 
        Dim biz As New Common.Business.DocumentType
        With biz
            ' Only the first row is read; each column passes through a dbUtility converter, and
            ' the names must match the table exactly.
            .DocumentTypeID = dbUtility.NullToZero(dr("DocumentTypeID"))
            .Description = dbUtility.NullToString(dr("Description"))
            .Name = dbUtility.NullToString(dr("Name"))
        End With

        Return biz

    End Function

    ''' <summary>
    ''' WhereSQL is appended verbatim after WHERE, e.g. "[DocumentTypeID]&gt;2"; an empty string
    ''' leaves a bare WHERE, which is not valid SQL.
    ''' </summary>
    Public Function GetDocumentTypesWhere(ByVal WhereSQL As String) As List(Of Common.Business.DocumentType)

        ' Instantiate Row 
        Dim dr As DataRow = Nothing

        ' Build Select Query 
        Dim sqlQuery As New StringBuilder
        sqlQuery.Append("SELECT * FROM [DocumentTypes] WHERE ")
        sqlQuery.Append(WhereSQL)

        ' Run Query 
        Dim dt As DataTable = AccessDb.GetDataTable(sqlQuery.ToString)

        ' Read Table Into Business Object 
        Dim records As New List(Of Common.Business.DocumentType)
        ' When nothing matches, the loop runs zero times and an empty list is returned.
        For i As Integer = 0 To dt.Rows.Count - 1
            Dim biz As New Common.Business.DocumentType
            dr = dt.Rows(i)

            ' Extract Row Into Business Object 
            With biz
                .DocumentTypeID = dbUtility.NullToZero(dr("DocumentTypeID"))
                .Description = dbUtility.NullToString(dr("Description"))
                .Name = dbUtility.NullToString(dr("Name"))
            End With
            records.Add(biz)
        Next

        Return records

    End Function

    ''' <summary>
    ''' Runs the same query but copies the rows into a typed Schema.DocumentTypeTable. Each row from
    ''' NewDocumentTypeRow stays detached until AddDocumentTypeRow puts it in the table.
    ''' </summary>
    Public Function GetDocumentTypeTableWhere(ByVal WhereSQL As String) As Schema.DocumentTypeTable

        ' Instantiate Row 
        Dim dr As DataRow = Nothing

        ' Build Select Query 
        Dim sqlQuery As New StringBuilder
        sqlQuery.Append("SELECT * FROM [DocumentTypes] WHERE ")
        sqlQuery.Append(WhereSQL)

        ' Run Query 
        Dim dt As DataTable = AccessDb.GetDataTable(sqlQuery.ToString)

        ' Read Table Into Typed DataTable 
        Dim records As New Schema.DocumentTypeTable
        Dim rowBuffer As Schema.DocumentTypeRow = Nothing
        For i As Integer = 0 To dt.Rows.Count - 1
            dr = dt.Rows(i)

            ' Extract Row Into DataRow 
            rowBuffer = records.NewDocumentTypeRow
            With rowBuffer
                .DocumentTypeID = dbUtility.NullToZero(dr("DocumentTypeID"))
                .Description = dbUtility.NullToString(dr("Description"))
                .Name = dbUtility.NullToString(dr("Name"))
            End With
            records.AddDocumentTypeRow(rowBuffer)
        Next

        Return records

    End Function

    ''' <summary>
    ''' Has no filter, so every row of [DocumentTypes] is loaded into the list.
    ''' </summary>
    Public Function GetAllDocumentTypes() As List(Of Common.Business.DocumentType)

        ' Instantiate Row 
        Dim dr As DataRow = Nothing

        ' Build Select Query 
        Dim sqlQuery As New StringBuilder
        sqlQuery.Append("SELECT * FROM [DocumentTypes]")

        ' Run Query 
        Dim dt As DataTable = AccessDb.GetDataTable(sqlQuery.ToString)

        ' Read Table Into Business Object 
        Dim records As New List(Of Common.Business.DocumentType)
        For i As Integer = 0 To dt.Rows.Count - 1
            Dim biz As New Common.Business.DocumentType
            dr = dt.Rows(i)

            ' Extract Row Into Business Object 
            With biz
                .DocumentTypeID = dbUtility.NullToZero(dr("DocumentTypeID"))
                .Description = dbUtility.NullToString(dr("Description"))
                .Name = dbUtility.NullToString(dr("Name"))
            End With
            records.Add(biz)
        Next

        Return records

    End Function

    ''' <summary>
    ''' DocumentTypeID is omitted so the database assigns it. Each text value is double-quoted with
    ''' inner double quotes doubled, so a Name of Q"A is written as "Q""A".
    ''' </summary>
    Public Function Insert(ByVal biz As Common.Business.DocumentType) As Integer

        ' Build Insert Query 
        Dim sqlQuery As New StringBuilder
        sqlQuery.Append("INSERT INTO [DocumentTypes] ( ")
        sqlQuery.Append("[Description], ")
        sqlQuery.Append("[Name] ")

        sqlQuery.Append(") VALUES ( ")
        ' ToString on a Nothing Description or Name throws, so both must be set before Insert.
        sqlQuery.Append(Chr(34) & biz.Description.ToString.Replace("""", """""") & Chr(34))
        sqlQuery.Append(", ")
        sqlQuery.Append(Chr(34) & biz.Name.ToString.Replace("""", """""") & Chr(34))
        sqlQuery.Append(")")

        ' Run Query and Return The AutoNumber
        Return AccessDb.Insert(sqlQuery.ToString, True)

    End Function

    ''' <summary>
    ''' Only Description and Name are written. The target row is picked by biz.DocumentTypeID, so an
    ''' ID with no row changes nothing.
    ''' </summary>
    Public Sub Update(ByVal biz As Common.Business.DocumentType)

        ' Build Update Query 
        Dim sqlQuery As New StringBuilder
        sqlQuery.Append("UPDATE [DocumentTypes] ")
        sqlQuery.Append(" SET ")
        sqlQuery.Append(" [Description]=" & Chr(34) & biz.Description.ToString.Replace("""", """""") & Chr(34) & ", ")
        sqlQuery.Append(" [Name]=" & Chr(34) & biz.Name.ToString.Replace("""", """""") & Chr(34) & " ")
        sqlQuery.Append(" WHERE [DocumentTypeID]=" & biz.DocumentTypeID.ToString)

        ' Run Query 
        AccessDb.Update(sqlQuery.ToString)

    End Sub

    ''' <summary>
    ''' The DELETE runs through GetDataTable and the returned table is ignored. The bare Throw
    ''' rethrows the exception unchanged, so callers see the original error and stack trace.
    ''' </summary>
    Public Sub Delete(ByVal DocumentTypeID As Integer)

        Try
            ' Build Delete Query 
            Dim sqlQuery As New StringBuilder
            sqlQuery.Append("DELETE * FROM [DocumentTypes] WHERE ")
            sqlQuery.Append(" [DocumentTypeID]=" & DocumentTypeID.ToString)

            ' Run Query 
            AccessDb.GetDataTable(sqlQuery.ToString)

        Catch ex As Exception
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' Removes every row matching the raw condition; there is no Try block, so errors propagate
    ''' directly to the caller.
    ''' </summary>
    Public Sub DeleteWhere(ByVal WhereSQL As String)
        ' Build Delete Query 
        Dim sqlQuery As New StringBuilder
        sqlQuery.Append("DELETE * FROM [DocumentTypes] WHERE ")
        sqlQuery.Append(WhereSQL)

        ' Run Query 
        AccessDb.GetDataTable(sqlQuery.ToString)

    End Sub

    ''' <summary>
    ''' Uses only biz.DocumentTypeID. Each matched row's eleven columns are read into locals and
    ''' passed to the Document constructor by position, so that order must match its parameters.
    ''' </summary>
    Public Function GetDocuments(ByVal biz As Common.Business.DocumentType) As List(Of Common.Business.Document)

        ' Build Select Query 
        Dim sqlQuery As New StringBuilder
        sqlQuery.Append("SELECT * FROM [Documents] ")
        sqlQuery.Append(" WHERE ")
        sqlQuery.Append(" [Documents].[DocumentTypeID]=" & biz.DocumentTypeID.ToString)

        ' Run Query 
        Dim dt As DataTable = AccessDb.GetDataTable(sqlQuery.ToString)

        ' Marshal Data Into List 
        Dim records As New List(Of Common.Business.Document)
        For i As Integer = 0 To dt.Rows.Count - 1

            ' Instantiate Data Row 
            Dim dr As DataRow = dt.Rows(i)

            ' Read Into Variables
            Dim DocumentID As Integer = dbUtility.NullToZero(dr("DocumentID"))
            Dim Comments As String = dbUtility.NullToString(dr("Comments"))
            Dim DateStamp As Date = dbUtility.NullToDate(dr("DateStamp"))
            Dim DocumentTypeID As Integer = dbUtility.NullToZero(dr("DocumentTypeID"))
            Dim EmployeeID As Integer = dbUtility.NullToZero(dr("EmployeeID"))
            Dim ExpirationDate As Date = dbUtility.NullToDate(dr("ExpirationDate"))
            Dim FileURL As String = dbUtility.NullToString(dr("FileURL"))
            Dim IsValid As Boolean = dbUtility.NullToBool(dr("IsValid"))
            Dim IsVoid As Boolean = dbUtility.NullToBool(dr("IsVoid"))
            Dim Name As String = dbUtility.NullToString(dr("Name"))
            Dim Number As String = dbUtility.NullToString(dr("Number"))

            ' Declare New Business Object 
            Dim joinBiz As New Common.Business.Document(DocumentID, Comments, DateStamp, DocumentTypeID, EmployeeID, ExpirationDate, FileURL, IsValid, IsVoid, Name, Number)

            ' Add Object To List 
            records.Add(joinBiz)

        Next

        ' Returns an empty list when no document has this type.
        Return records

    End Function

    ''' <summary>
    ''' Loads every row of [DocumentTypes] and returns the row count, so the cost grows with the
    ''' size of the table.
    ''' </summary>
    Public Function Count() As Integer

        ' Build SQL Query 
        Dim sqlQuery As New StringBuilder
        sqlQuery.Append("SELECT * FROM [DocumentTypes]")

        ' Run Query 
        Dim dt As DataTable = AccessDb.GetDataTable(sqlQuery.ToString)

        Return dt.Rows.Count

    End Function

End Class
End Namespace
