Imports System
Imports System.Text
Imports Common

Namespace Database.Access
''' <summary>
''' Reads and writes the ReviewTypes table, which is handled here as a ReviewTypeID key plus a Name,
''' and lists the reviews of a given type, using the same SQL-string pattern as ReviewDAO.
''' </summary>
Public Class ReviewTypeDAO
    Public Sub New()
        InitializeClass()
    End Sub

#Region "Standard Stuff"
    Private Sub InitializeClass()
    End Sub

    ''' <summary>
    ''' Expects the key to exist: when no row matches, dt.Rows(0) throws IndexOutOfRangeException
    ''' instead of returning Nothing as ReviewDAO.GetByPrimaryKey does.
    ''' </summary>
    Public Function GetByPrimaryKey(ByVal ReviewTypeID As Integer) As Business.ReviewType
        Dim qry As New StringBuilder

        qry.Append("SELECT * FROM [ReviewTypes] WHERE ")
        qry.Append(" [ReviewTypeID]=" & ReviewTypeID.ToString)

        Dim dt As DataTable = AccessDb.GetDataTable(qry.ToString)
        Dim dr As DataRow = Nothing

        dr = dt.Rows(0)
        Dim biz As New Business.ReviewType

        biz.ReviewTypeID = dbUtility.NullToZero(dr.Item("ReviewTypeID"))
        biz.Name = dbUtility.NullToString(dr.Item("Name"))

        Return biz
    End Function

    ''' <summary>
    ''' WhereSQL is appended verbatim after "WHERE ", for example "[Name] LIKE 'Annual%'", and must
    ''' be a complete, non-empty condition; when nothing matches, the list is empty.
    ''' </summary>
    Public Function GetReviewTypesWhere(ByVal WhereSQL As String) As List(Of Business.ReviewType)
        Dim qry As New StringBuilder

        qry.Append("SELECT * FROM [ReviewTypes] WHERE ")
        qry.Append(WhereSQL)

        Dim dt As DataTable = AccessDb.GetDataTable(qry.ToString)
        Dim dr As DataRow = Nothing
        Dim i As Integer

        Dim list As New List(Of Business.ReviewType)

        For i = 0 To dt.Rows.Count - 1
            dr = dt.Rows(i)

            Dim biz As New Business.ReviewType

            biz.ReviewTypeID = dbUtility.NullToZero(dr.Item("ReviewTypeID"))
            biz.Name = dbUtility.NullToString(dr.Item("Name"))
            list.Add(biz)
        Next

        Return list
    End Function

    Public Function GetReviewTypeTableWhere(ByVal WhereSQL As String) As Schema.ReviewTypeTable
        Dim qry As New StringBuilder

        qry.Append("SELECT * FROM [ReviewTypes] WHERE ")
        qry.Append(WhereSQL)

        Dim dt As DataTable = AccessDb.GetDataTable(qry.ToString)
        Dim dr As DataRow = Nothing
        Dim i As Integer

        Dim table As New Schema.ReviewTypeTable
        Dim row As Schema.ReviewTypeRow = Nothing

        For i = 0 To dt.Rows.Count - 1
            dr = dt.Rows(i)
            ' The new row only belongs to the returned table once AddReviewTypeRow is called on
            ' it.
            row = table.NewReviewTypeRow

            row.ReviewTypeID = dbUtility.NullToZero(dr.Item("ReviewTypeID"))
            row.Name = dbUtility.NullToString(dr.Item("Name"))
            table.AddReviewTypeRow(row)
        Next

        Return table
    End Function

    ''' <summary>
    ''' Unfiltered read of all review types; an empty table gives an empty list.
    ''' </summary>
    Public Function GetAllReviewTypes() As List(Of Business.ReviewType)
        Dim qry As New StringBuilder

        qry.Append("SELECT * FROM [ReviewTypes]")

        Dim dt As DataTable = AccessDb.GetDataTable(qry.ToString)
        Dim dr As DataRow = Nothing
        Dim i As Integer

        Dim list As New List(Of Business.ReviewType)

        For i = 0 To dt.Rows.Count - 1
            dr = dt.Rows(i)

            Dim biz As New Business.ReviewType

            biz.ReviewTypeID = dbUtility.NullToZero(dr.Item("ReviewTypeID"))
            biz.Name = dbUtility.NullToString(dr.Item("Name"))
            list.Add(biz)
        Next

        Return list
    End Function

    ''' <summary>
    ''' Only Name is inserted; ReviewTypeID is left to the database, and the Integer from
    ''' AccessDb.Insert is returned.
    ''' </summary>
    Public Function Insert(ByVal biz As Business.ReviewType) As Integer
        Dim qry As New StringBuilder

        qry.Append("INSERT INTO [ReviewTypes] ( ")
        qry.Append("[Name] ")
        qry.Append(") VALUES ( ")
        ' Double quotes inside Name are doubled so the literal stays intact, so A"B is written as
        ' "A""B".
        qry.Append(Chr(34) & Replace(biz.Name.ToString, Chr(34), Chr(34) & Chr(34)) & Chr(34))
        qry.Append(")")

        Return AccessDb.Insert(qry.ToString, True)
    End Function

    ''' <summary>
    ''' Renames the type whose key is biz.ReviewTypeID; Name is the only column written, and a key
    ''' with no matching row changes nothing.
    ''' </summary>
    Public Sub Update(ByVal biz As Business.ReviewType)
        Dim qry As New StringBuilder
        qry.Append("UPDATE [ReviewTypes] ")
        qry.Append(" SET ")
        qry.Append(" [Name]=" & Chr(34) & Replace(biz.Name.ToString, Chr(34), Chr(34) & Chr(34)) & Chr(34) & " ")
        qry.Append(" WHERE [ReviewTypeID]=" & biz.ReviewTypeID.ToString)

        AccessDb.Update(qry.ToString)
    End Sub

    Public Sub Delete(ByVal ReviewTypeID As Integer)
        Try
            Dim qry As New StringBuilder

            qry.Append("DELETE * FROM [ReviewTypes] WHERE ")
            qry.Append(" [ReviewTypeID]=" & ReviewTypeID.ToString)

            Dim dt As DataTable = AccessDb.GetDataTable(qry.ToString)
        Catch ex As Exception
            Throw
        End Try
    End Sub

    Public Sub DeleteWhere(ByVal WhereSQL As String)

        Dim qry As New StringBuilder

        qry.Append("DELETE * FROM [ReviewTypes] WHERE ")
        qry.Append(WhereSQL)

        Dim dt As DataTable = AccessDb.GetDataTable(qry.ToString)

    End Sub

    ''' <summary>
    ''' Lists the reviews whose ReviewTypeID equals biz.ReviewTypeID, reading only that field of
    ''' biz. Each row goes through the nine-argument Business.Review constructor rather than the
    ''' property setters ReviewDAO uses, so the argument order below must match that constructor's
    ''' parameter order.
    ''' </summary>
    Public Function GetReviews(ByVal biz As Business.ReviewType) As List(Of Business.Review)
        Dim qry As New StringBuilder

        qry.Append("SELECT * FROM [Reviews] ")
        qry.Append(" WHERE ")
        qry.Append(" [Reviews].[ReviewTypeID]=" & biz.ReviewTypeID.ToString)

        Dim dt As DataTable = AccessDb.GetDataTable(qry.ToString)
        Dim i As Integer

        Dim list As New List(Of Business.Review)

        For i = 0 To dt.Rows.Count - 1
            Dim dr As DataRow = dt.Rows(i)

            Dim ReviewID As Integer = dbUtility.NullToZero(dr.Item("ReviewID"))
            Dim Comments As String = dbUtility.NullToString(dr.Item("Comments"))
            Dim DateStamp As DateTime = dbUtility.NullToDate(dr.Item("DateStamp"))
            Dim EmployeeID As Integer = dbUtility.NullToZero(dr.Item("EmployeeID"))
            Dim IsCompleted As Boolean = dbUtility.NullToBool(dr.Item("IsCompleted"))
            Dim Name As String = dbUtility.NullToString(dr.Item("Name"))
            Dim ReviewDate As DateTime = dbUtility.NullToDate(dr.Item("ReviewDate"))
            Dim ReviewTypeID As Integer = dbUtility.NullToZero(dr.Item("ReviewTypeID"))
            Dim Score As Integer = dbUtility.NullToZero(dr.Item("Score"))
            list.Add(New Business.Review(ReviewID, Comments, DateStamp, EmployeeID, IsCompleted, Name, ReviewDate, ReviewTypeID, Score))
        Next

        Return list
    End Function

    ''' <summary>
    ''' Loads every ReviewTypes row just to take Rows.Count.
    ''' </summary>
    Public Function Count() As Integer
        Dim qry As New StringBuilder
        qry.Append("SELECT * FROM [ReviewTypes]")

        Dim dt As DataTable = AccessDb.GetDataTable(qry.ToString)
        Return dt.Rows.Count
    End Function

#End Region

End Class
End Namespace
