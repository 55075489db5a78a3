Imports System
Imports System.Text
Imports Common

Namespace Database.Access
''' <summary>
''' Maps rows of the Reviews table to Business.Review objects and Schema.ReviewTable rows, and
''' writes them back, by building SQL text and passing it to AccessDb; no connection or state is
''' kept between calls.
''' </summary>
Public Class ReviewDAO
    Public Sub New()
        InitializeClass()
    End Sub

#Region "Standard Stuff"
    Private Sub InitializeClass()
    End Sub

    ''' <summary>
    ''' Looks up one review by key. When the query returns no row the result is Nothing, so callers
    ''' must test for it before use; if more than one row matched, only the first would be mapped.
    ''' </summary>
    Public Function GetByPrimaryKey(ByVal ReviewID As Integer) As Business.Review
        Dim qry As New StringBuilder

        qry.Append("SELECT * FROM [Reviews] WHERE ")
        ' The integer key is concatenated directly, so ReviewID 42 gives "SELECT * FROM [Reviews]
        ' WHERE  [ReviewID]=42".
        qry.Append(" [ReviewID]=" & ReviewID.ToString)

        Dim dt As DataTable = AccessDb.GetDataTable(qry.ToString)
        Dim dr As DataRow = Nothing

        If dt.Rows.Count = 0 Then Return Nothing
        dr = dt.Rows(0)
        Dim biz As New Business.Review

        ' Each column is read by name and passed through a dbUtility converter before assignment;
        ' a column name absent from the result makes DataRow.Item throw ArgumentException. The
        ' same nine-column mapping is repeated in GetReviewsWhere, GetReviewTableWhere,
        ' GetAllReviews and ReviewTypeDAO.GetReviews, so a schema change must be made in all of
        ' them.
        biz.ReviewID = dbUtility.NullToZero(dr.Item("ReviewID"))
        biz.Comments = dbUtility.NullToString(dr.Item("Comments"))
        biz.DateStamp = dbUtility.NullToDate(dr.Item("DateStamp"))
        biz.EmployeeID = dbUtility.NullToZero(dr.Item("EmployeeID"))
        biz.IsCompleted = dbUtility.NullToBool(dr.Item("IsCompleted"))
        biz.Name = dbUtility.NullToString(dr.Item("Name"))
        biz.ReviewDate = dbUtility.NullToDate(dr.Item("ReviewDate"))
        biz.ReviewTypeID = dbUtility.NullToZero(dr.Item("ReviewTypeID"))
        biz.Score = dbUtility.NullToZero(dr.Item("Score"))

        Return biz
    End Function

    ''' <summary>
    ''' WhereSQL is appended verbatim after "WHERE ", so it must be a complete, non-empty condition
    ''' in the database's own syntax, such as "[EmployeeID]=7 AND [IsCompleted]=False". When no rows
    ''' match, an empty list is returned.
    ''' </summary>
    Public Function GetReviewsWhere(ByVal WhereSQL As String) As List(Of Business.Review)
        Dim qry As New StringBuilder

        qry.Append("SELECT * FROM [Reviews] WHERE ")
        qry.Append(WhereSQL)

        Dim dt As DataTable = AccessDb.GetDataTable(qry.ToString)
        Dim dr As DataRow = Nothing
        Dim i As Integer

        Dim list As New List(Of Business.Review)

        For i = 0 To dt.Rows.Count - 1
            dr = dt.Rows(i)

            Dim biz As New Business.Review

            biz.ReviewID = dbUtility.NullToZero(dr.Item("ReviewID"))
            biz.Comments = dbUtility.NullToString(dr.Item("Comments"))
            biz.DateStamp = dbUtility.NullToDate(dr.Item("DateStamp"))
            biz.EmployeeID = dbUtility.NullToZero(dr.Item("EmployeeID"))
            biz.IsCompleted = dbUtility.NullToBool(dr.Item("IsCompleted"))
            biz.Name = dbUtility.NullToString(dr.Item("Name"))
            biz.ReviewDate = dbUtility.NullToDate(dr.Item("ReviewDate"))
            biz.ReviewTypeID = dbUtility.NullToZero(dr.Item("ReviewTypeID"))
            biz.Score = dbUtility.NullToZero(dr.Item("Score"))
            list.Add(biz)
        Next

        Return list
    End Function

    ''' <summary>
    ''' Runs the same query as GetReviewsWhere but fills a typed Schema.ReviewTable instead of a
    ''' list, with the same column mapping and the same rules for WhereSQL.
    ''' </summary>
    Public Function GetReviewTableWhere(ByVal WhereSQL As String) As Schema.ReviewTable
        Dim qry As New StringBuilder

        qry.Append("SELECT * FROM [Reviews] WHERE ")
        qry.Append(WhereSQL)

        Dim dt As DataTable = AccessDb.GetDataTable(qry.ToString)
        Dim dr As DataRow = Nothing
        Dim i As Integer

        Dim table As New Schema.ReviewTable
        Dim row As Schema.ReviewRow = Nothing

        For i = 0 To dt.Rows.Count - 1
            dr = dt.Rows(i)
            ' NewReviewRow only creates a row with the table's schema; the row joins the table
            ' when AddReviewRow is called below, so without that call the row would be lost.
            row = table.NewReviewRow

            row.ReviewID = dbUtility.NullToZero(dr.Item("ReviewID"))
            row.Comments = dbUtility.NullToString(dr.Item("Comments"))
            row.DateStamp = dbUtility.NullToDate(dr.Item("DateStamp"))
            row.EmployeeID = dbUtility.NullToZero(dr.Item("EmployeeID"))
            row.IsCompleted = dbUtility.NullToBool(dr.Item("IsCompleted"))
            row.Name = dbUtility.NullToString(dr.Item("Name"))
            row.ReviewDate = dbUtility.NullToDate(dr.Item("ReviewDate"))
            row.ReviewTypeID = dbUtility.NullToZero(dr.Item("ReviewTypeID"))
            row.Score = dbUtility.NullToZero(dr.Item("Score"))
            table.AddReviewRow(row)
        Next

        Return table
    End Function

    ''' <summary>
    ''' Loads the whole table with no filter; an empty table yields an empty list rather than
    ''' Nothing.
    ''' </summary>
    Public Function GetAllReviews() As List(Of Business.Review)
        Dim qry As New StringBuilder

        qry.Append("SELECT * FROM [Reviews]")

        Dim dt As DataTable = AccessDb.GetDataTable(qry.ToString)
        Dim dr As DataRow = Nothing
        Dim i As Integer

        Dim list As New List(Of Business.Review)

        For i = 0 To dt.Rows.Count - 1
            dr = dt.Rows(i)

            Dim biz As New Business.Review

            biz.ReviewID = dbUtility.NullToZero(dr.Item("ReviewID"))
            biz.Comments = dbUtility.NullToString(dr.Item("Comments"))
            biz.DateStamp = dbUtility.NullToDate(dr.Item("DateStamp"))
            biz.EmployeeID = dbUtility.NullToZero(dr.Item("EmployeeID"))
            biz.IsCompleted = dbUtility.NullToBool(dr.Item("IsCompleted"))
            biz.Name = dbUtility.NullToString(dr.Item("Name"))
            biz.ReviewDate = dbUtility.NullToDate(dr.Item("ReviewDate"))
            biz.ReviewTypeID = dbUtility.NullToZero(dr.Item("ReviewTypeID"))
            biz.Score = dbUtility.NullToZero(dr.Item("Score"))
            list.Add(biz)
        Next

        Return list
    End Function

    ''' <summary>
    ''' Builds an INSERT for every column except ReviewID, leaving the key to the database, and
    ''' returns the Integer that AccessDb.Insert gives back.
    ''' </summary>
    Public Function Insert(ByVal biz As Business.Review) As Integer
        Dim qry As New StringBuilder

        qry.Append("INSERT INTO [Reviews] ( ")
        qry.Append("[Comments], ")
        qry.Append("[DateStamp], ")
        qry.Append("[EmployeeID], ")
        qry.Append("[IsCompleted], ")
        qry.Append("[Name], ")
        qry.Append("[ReviewDate], ")
        qry.Append("[ReviewTypeID], ")
        qry.Append("[Score] ")
        qry.Append(") VALUES ( ")
        ' Text values are wrapped in double quotes and each embedded double quote is doubled, so a
        ' comment reading say "hi" becomes "say ""hi""" in the statement. A Nothing Comments or
        ' Name fails at .ToString before any SQL runs.
        qry.Append(Chr(34) & Replace(biz.Comments.ToString, Chr(34), Chr(34) & Chr(34)) & Chr(34))
        qry.Append(", ")
        ' Dates use a fixed pattern with InvariantCulture, so the literal reads the same whatever
        ' the machine's regional settings; for example, 2:05 pm appears as 14:05:00 in the
        ' HH:mm:ss part.
        qry.Append("'" & biz.DateStamp.ToString("yyyy-MM-dd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "'")
        qry.Append(", ")
        ' Numeric fields are written as quoted text, so EmployeeID 7 becomes '7'.
        qry.Append("'" & biz.EmployeeID.ToString & "'")
        qry.Append(", ")
        ' Boolean.ToString yields the bare word True or False, which is placed in the statement
        ' unquoted.
        qry.Append(biz.IsCompleted.ToString)
        qry.Append(", ")
        qry.Append(Chr(34) & Replace(biz.Name.ToString, Chr(34), Chr(34) & Chr(34)) & Chr(34))
        qry.Append(", ")
        qry.Append("'" & biz.ReviewDate.ToString("yyyy-MM-dd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "'")
        qry.Append(", ")
        qry.Append("'" & biz.ReviewTypeID.ToString & "'")
        qry.Append(", ")
        qry.Append("'" & biz.Score.ToString & "'")
        qry.Append(")")

        Return AccessDb.Insert(qry.ToString, True)
    End Function

    ''' <summary>
    ''' Overwrites every non-key column of the row whose ReviewID equals biz.ReviewID, using the
    ''' same quoting rules as Insert. A ReviewID that matches no row changes nothing in the table.
    ''' </summary>
    Public Sub Update(ByVal biz As Business.Review)
        Dim qry As New StringBuilder
        qry.Append("UPDATE [Reviews] ")
        qry.Append(" SET ")
        qry.Append(" [Comments]=" & Chr(34) & Replace(biz.Comments.ToString, Chr(34), Chr(34) & Chr(34)) & Chr(34) & ", ")
        qry.Append(" [DateStamp]='" & biz.DateStamp.ToString("yyyy-MM-dd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "', ")
        qry.Append(" [EmployeeID]='" & biz.EmployeeID.ToString & "', ")
        qry.Append(" [IsCompleted]=" & biz.IsCompleted.ToString & ", ")
        qry.Append(" [Name]=" & Chr(34) & Replace(biz.Name.ToString, Chr(34), Chr(34) & Chr(34)) & Chr(34) & ", ")
        qry.Append(" [ReviewDate]='" & biz.ReviewDate.ToString("yyyy-MM-dd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "', ")
        qry.Append(" [ReviewTypeID]='" & biz.ReviewTypeID.ToString & "', ")
        qry.Append(" [Score]='" & biz.Score.ToString & "' ")
        qry.Append(" WHERE [ReviewID]=" & biz.ReviewID.ToString)

        AccessDb.Update(qry.ToString)
    End Sub

    Public Sub Delete(ByVal ReviewID As Integer)
        Try
            Dim qry As New StringBuilder

            qry.Append("DELETE * FROM [Reviews] WHERE ")
            qry.Append(" [ReviewID]=" & ReviewID.ToString)

            Dim dt As DataTable = AccessDb.GetDataTable(qry.ToString)
        Catch ex As Exception
            Throw
        End Try
    End Sub

    Public Sub DeleteWhere(ByVal WhereSQL As String)

        Dim qry As New StringBuilder

        qry.Append("DELETE * FROM [Reviews] WHERE ")
        qry.Append(WhereSQL)

        Dim dt As DataTable = AccessDb.GetDataTable(qry.ToString)

    End Sub

    ''' <summary>
    ''' Reads only biz.ReviewID; the other fields of biz are ignored. Returns every Scores row for
    ''' that review as a Business.Score built through the five-argument constructor, in the order
    ''' ScoreID, CategoryID, DateStamp, ReviewID, Value.
    ''' </summary>
    Public Function GetScores(ByVal biz As Business.Review) As List(Of Business.Score)
        Dim qry As New StringBuilder

        qry.Append("SELECT * FROM [Scores] ")
        qry.Append(" WHERE ")
        qry.Append(" [Scores].[ReviewID]=" & biz.ReviewID.ToString)

        Dim dt As DataTable = AccessDb.GetDataTable(qry.ToString)
        Dim i As Integer

        Dim list As New List(Of Business.Score)

        For i = 0 To dt.Rows.Count - 1
            Dim dr As DataRow = dt.Rows(i)

            Dim ScoreID As Integer = dbUtility.NullToZero(dr.Item("ScoreID"))
            Dim CategoryID As Integer = dbUtility.NullToZero(dr.Item("CategoryID"))
            Dim DateStamp As DateTime = dbUtility.NullToDate(dr.Item("DateStamp"))
            Dim ReviewID As Integer = dbUtility.NullToZero(dr.Item("ReviewID"))
            Dim Value As Double = dbUtility.NullToZero(dr.Item("Value"))
            list.Add(New Business.Score(ScoreID, CategoryID, DateStamp, ReviewID, Value))
        Next

        Return list
    End Function

    ''' <summary>
    ''' Counts by fetching every row into a DataTable and reading Rows.Count, so the cost grows with
    ''' the size of the table.
    ''' </summary>
    Public Function Count() As Integer
        Dim qry As New StringBuilder
        qry.Append("SELECT * FROM [Reviews]")

        Dim dt As DataTable = AccessDb.GetDataTable(qry.ToString)
        Return dt.Rows.Count
    End Function

#End Region

End Class
End Namespace
