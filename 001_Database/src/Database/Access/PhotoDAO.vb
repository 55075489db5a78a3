Imports Common.Business

Namespace Database.Access
''' <summary>
''' Maps rows of the [Photos] table to Common.Business.Photo objects and back. Each method builds
''' SQL text in a StringBuilder and passes it to AccessDb. Every read maps the same three columns:
''' PhotoID, EmployeeID and FileURL.
''' </summary>
Public Class PhotoDAO

    ''' <summary>
    ''' InitializeClass has an empty body, so constructing a PhotoDAO has no side effects.
    ''' </summary>
    Public Sub New()
        InitializeClass()
    End Sub

    Private Sub InitializeClass()
    End Sub

#Region "C.R.U.D Methods"

#Region "SELECT Methods"


    ''' <summary>
    ''' Returns a Photo object filled with the data taken from the DB
    ''' </summary>
    Public Function GetByPrimaryKey(ByVal PhotoID As Integer) As Common.Business.Photo

        Dim sql As New Text.StringBuilder

        sql.Append("SELECT * FROM [Photos] WHERE ")

        ' PhotoID is an Integer, so it goes in unquoted as a numeric literal; for 42 the text
        ' becomes "SELECT * FROM [Photos] WHERE  [PhotoID]=42".
        sql.Append(" [PhotoID]=" & PhotoID.ToString)

        Dim dt As DataTable = AccessDb.GetDataTable(sql.ToString())

        Dim dr As DataRow = Nothing
        ' When no row matches, the method returns Nothing rather than throwing, so callers must
        ' check the result; when several rows match, only the first is mapped.
        If dt.Rows.Count = 0 Then Return Nothing
        dr = dt.Rows(0)

        ' The same three-column mapping is repeated in GetPhotosWhere, GetPhotoTableWhere and
        ' GetAllPhotos, so a new column has to be added in all four places.
        Dim biz As New Common.Business.Photo
        biz.PhotoID = dbUtility.NullToZero(dr("PhotoID"))
        biz.EmployeeID = dbUtility.NullToZero(dr("EmployeeID"))
        biz.FileURL = dbUtility.NullToString(dr("FileURL"))

        Return biz

    End Function

    ''' <summary>
    ''' Returns a collection Of Photo objects With the Of Photo objects With the given criteria from the DB
    ''' </summary>
    Public Function GetPhotosWhere(ByVal WhereSQL As String) As List(Of Common.Business.Photo)

        Dim sql As New Text.StringBuilder

        sql.Append("SELECT * FROM [Photos] WHERE ")

        ' WhereSQL is appended verbatim after "WHERE ", so it must be a complete condition without
        ' the keyword; for example "[EmployeeID]=7" yields "SELECT * FROM [Photos] WHERE
        ' [EmployeeID]=7".
        sql.Append(WhereSQL)

        Dim dt As DataTable = AccessDb.GetDataTable(sql.ToString())

        Dim dr As DataRow = Nothing
        Dim c As New List(Of Common.Business.Photo)
        ' An empty result skips the loop and returns an empty list, not Nothing.
        For i As Integer = 0 To dt.Rows.Count - 1
            dr = dt.Rows(i)
            Dim biz As New Common.Business.Photo
            biz.PhotoID = dbUtility.NullToZero(dr("PhotoID"))
            biz.EmployeeID = dbUtility.NullToZero(dr("EmployeeID"))
            biz.FileURL = dbUtility.NullToString(dr("FileURL"))

            c.Add(biz)
        Next
        Return c

    End Function

    ''' <summary>
    ''' Runs the same query as GetPhotosWhere but fills a typed Schema.PhotoTable instead of a list
    ''' of business objects.
    ''' </summary>
    Public Function GetPhotoTableWhere(ByVal WhereSQL As String) As Schema.PhotoTable

        Dim sql As New Text.StringBuilder

        sql.Append("SELECT * FROM [Photos] WHERE ")

        sql.Append(WhereSQL)

        Dim dt As DataTable = AccessDb.GetDataTable(sql.ToString())

        Dim dr As DataRow = Nothing
        Dim c As New Schema.PhotoTable
        Dim row As Schema.PhotoRow = Nothing
        For i As Integer = 0 To dt.Rows.Count - 1
            dr = dt.Rows(i)
            ' NewPhotoRow gives a row with the table's columns that is not yet in the table; it
            ' joins c only through AddPhotoRow below.
            row = c.NewPhotoRow()
            row.PhotoID = dbUtility.NullToZero(dr("PhotoID"))
            row.EmployeeID = dbUtility.NullToZero(dr("EmployeeID"))
            row.FileURL = dbUtility.NullToString(dr("FileURL"))

            c.AddPhotoRow(row)
        Next
        Return c

    End Function

    Public Function GetAllPhotos() As List(Of Common.Business.Photo)

        Dim sql As New Text.StringBuilder

        sql.Append("SELECT * FROM [Photos]")

        Dim dt As DataTable = AccessDb.GetDataTable(sql.ToString())

        Dim dr As DataRow = Nothing
        Dim c As New List(Of Common.Business.Photo)
        For i As Integer = 0 To dt.Rows.Count - 1
            dr = dt.Rows(i)
            Dim biz As New Common.Business.Photo
            biz.PhotoID = dbUtility.NullToZero(dr("PhotoID"))
            biz.EmployeeID = dbUtility.NullToZero(dr("EmployeeID"))
            biz.FileURL = dbUtility.NullToString(dr("FileURL"))

            c.Add(biz)
        Next
        Return c

    End Function

#End Region

#Region "INSERT Method"

    ''' <summary>
    ''' Inserts a new record  into the DB and returns the primary key value for the new record
    ''' </summary>
    Public Function Insert(ByVal biz As Common.Business.Photo) As Integer

        ' PhotoID is left out of the column list, so the database assigns the key; the column
        ' order here must match the order of the VALUES list.
        Dim sql As New Text.StringBuilder

        sql.Append("INSERT INTO [Photos] ( ")

        sql.Append("[EmployeeID], ")
        sql.Append("[FileURL] ")


        sql.Append(") VALUES ( ")

        sql.Append("'" & biz.EmployeeID.ToString & "'")
        sql.Append(", ")
        ' FileURL is wrapped in double quotes and any embedded double quote is doubled, so a"b.jpg
        ' is written as "a""b.jpg".
        sql.Append("""" & biz.FileURL.ToString.Replace("""", """""") & """")

        sql.Append(")")

        Return AccessDb.Insert(sql.ToString, True)

    End Function

#End Region

#Region "UPDATE Method"

    Public Sub Update(ByVal biz As Common.Business.Photo)

        Dim sql As New Text.StringBuilder

        sql.Append("UPDATE [Photos] ")
        sql.Append(" SET ")


        sql.Append(" [EmployeeID]='" & biz.EmployeeID.ToString() & "', ")
        sql.Append(" [FileURL]=""" & biz.FileURL.ToString().Replace("""", """""") & """ ")

        ' Only the row whose PhotoID equals biz.PhotoID changes, and both of its other columns are
        ' overwritten from biz.
        sql.Append(" WHERE [PhotoID]=" & biz.PhotoID.ToString)

        AccessDb.Update(sql.ToString)

    End Sub

#End Region

#Region "DELETE Methods"

    Public Sub Delete(ByVal PhotoID As Integer)

        Try

            Dim sql As New Text.StringBuilder

            sql.Append("DELETE * FROM [Photos] WHERE ")

            sql.Append(" [PhotoID]=" & PhotoID.ToString)

            AccessDb.GetDataTable(sql.ToString())

        Catch ex As Exception

            ' Throw with no argument passes the original exception on to the caller with its stack
            ' trace.
            Throw

        End Try

    End Sub

    ''' <summary>
    ''' WhereSQL follows the same rule as in GetPhotosWhere, and every row matching the condition is
    ''' removed.
    ''' </summary>
    Public Sub DeleteWhere(ByVal WhereSQL As String)

        Dim sql As New Text.StringBuilder

        sql.Append("DELETE * FROM [Photos] WHERE ")

        sql.Append(WhereSQL)

        AccessDb.GetDataTable(sql.ToString())

    End Sub

#End Region

#Region "COUNT Methods"


    ''' <summary>
    ''' Loads every row of [Photos] and returns how many came back.
    ''' </summary>
    Public Function Count() As Integer

        Dim sql As New Text.StringBuilder

        sql.Append("SELECT * FROM [Photos]")

        Dim dt As DataTable = AccessDb.GetDataTable(sql.ToString())

        Return dt.Rows.Count

    End Function

#End Region

#End Region

End Class
End Namespace
