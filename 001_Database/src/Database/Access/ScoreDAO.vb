' Maps rows of the Scores table to and from Common.Business.Score objects and the typed
' Schema.ScoreTable. Each method builds its SQL as text and hands it to AccessDb. Readers copy
' ScoreID, CategoryID, DateStamp, ReviewID and Value through dbUtility helpers into a new object
' or row. Writers format the object's values into INSERT or UPDATE text, and deletes also run
' through AccessDb.GetDataTable. The class keeps no fields, so its methods can be called in any
' order on any instance.
Imports System
Imports System.Collections.Generic
Imports System.Data
Imports Microsoft.VisualBasic
Imports System.Text
Imports Common.Business
Imports Database

Namespace Database.Access
    Public Class ScoreDAO
        Public Sub New()
            InitializeClass()
        End Sub

#Region "Member Functions"

        Private Sub InitializeClass()
        End Sub

#End Region

#Region "Select Methods"

        ''' <summary>
        ''' Expects at most one matching row. When none matches, it returns Nothing.
        ''' </summary>
        Public Function GetByPrimaryKey(ByVal ScoreID As Integer) As Common.Business.Score
            Dim sb As New StringBuilder
            sb.Append("SELECT * FROM [Scores] WHERE ")
            ' The key is concatenated as an unquoted number, so ScoreID 42 gives "SELECT * FROM
            ' [Scores] WHERE  [ScoreID]=42", and the doubled space is harmless.
            sb.Append(" [ScoreID]=" & ScoreID.ToString)

            Dim dt As DataTable = AccessDb.GetDataTable(sb.ToString)
            Dim row As DataRow = Nothing
            ' If the key matched several rows, only the first one returned would be mapped.
            If dt.Rows.Count = 0 Then Return Nothing
            row = dt.Rows(0)

            Dim biz As New Common.Business.Score
            biz.ScoreID = dbUtility.NullToZero(row("ScoreID"))
            biz.CategoryID = dbUtility.NullToZero(row("CategoryID"))
            biz.DateStamp = dbUtility.NullToDate(row("DateStamp"))
            biz.ReviewID = dbUtility.NullToZero(row("ReviewID"))
            biz.Value = dbUtility.NullToZero(row("Value"))
            Return biz
        End Function

        ''' <summary>
        ''' WhereSQL is appended unchanged after "WHERE ", so "[ReviewID]=7" returns every score for
        ''' review 7. An empty string leaves a bare WHERE that the database rejects, so GetAllScores
        ''' is the call for an unfiltered list. When nothing matches, the result is an empty list
        ''' rather than Nothing.
        ''' </summary>
        Public Function GetScoresWhere(ByVal WhereSQL As String) As List(Of Common.Business.Score)
            Dim sb As New StringBuilder
            sb.Append("SELECT * FROM [Scores] WHERE ")
            sb.Append(WhereSQL)

            Dim dt As DataTable = AccessDb.GetDataTable(sb.ToString)
            Dim row As DataRow = Nothing

            Dim scorelist As New List(Of Common.Business.Score)
            Dim i As Integer
            For i = 0 To dt.Rows.Count - 1
                row = dt.Rows(i)
                Dim biz As New Common.Business.Score
                ' The same column mapping appears in GetByPrimaryKey, GetScoreTableWhere and
                ' GetAllScores, so a new Scores column has to be added to every copy.
                biz.ScoreID = dbUtility.NullToZero(row("ScoreID"))
                biz.CategoryID = dbUtility.NullToZero(row("CategoryID"))
                biz.DateStamp = dbUtility.NullToDate(row("DateStamp"))
                biz.ReviewID = dbUtility.NullToZero(row("ReviewID"))
                biz.Value = dbUtility.NullToZero(row("Value"))
                scorelist.Add(biz)
            Next

            Return scorelist
        End Function

        ''' <summary>
        ''' Uses the same filter rules as GetScoresWhere, but the rows go into a Schema.ScoreTable.
        ''' </summary>
        Public Function GetScoreTableWhere(ByVal WhereSQL As String) As Schema.ScoreTable
            Dim sb As New StringBuilder
            sb.Append("SELECT * FROM [Scores] WHERE ")
            sb.Append(WhereSQL)

            Dim dt As DataTable = AccessDb.GetDataTable(sb.ToString)
            Dim row As DataRow = Nothing
            Dim scoretable As Schema.ScoreTable = New Schema.ScoreTable
            Dim scorerow As Schema.ScoreRow = Nothing

            Dim i As Integer
            For i = 0 To dt.Rows.Count - 1
                row = dt.Rows(i)
                ' NewScoreRow gives a detached row with the table's schema, and only AddScoreRow
                ' makes it part of the returned table.
                scorerow = scoretable.NewScoreRow
                scorerow.ScoreID = dbUtility.NullToZero(row("ScoreID"))
                scorerow.CategoryID = dbUtility.NullToZero(row("CategoryID"))
                scorerow.DateStamp = dbUtility.NullToDate(row("DateStamp"))
                scorerow.ReviewID = dbUtility.NullToZero(row("ReviewID"))
                scorerow.Value = dbUtility.NullToZero(row("Value"))
                scoretable.AddScoreRow(scorerow)
            Next

            Return scoretable
        End Function

        Public Function GetAllScores() As List(Of Common.Business.Score)
            Dim sb As New StringBuilder
            sb.Append("SELECT * FROM [Scores]")

            Dim dt As DataTable = AccessDb.GetDataTable(sb.ToString)
            Dim row As DataRow = Nothing

            Dim scorelist As New List(Of Common.Business.Score)
            Dim i As Integer
            For i = 0 To dt.Rows.Count - 1
                row = dt.Rows(i)
                Dim biz As New Common.Business.Score
                biz.ScoreID = dbUtility.NullToZero(row("ScoreID"))
                biz.CategoryID = dbUtility.NullToZero(row("CategoryID"))
                biz.DateStamp = dbUtility.NullToDate(row("DateStamp"))
                biz.ReviewID = dbUtility.NullToZero(row("ReviewID"))
                biz.Value = dbUtility.NullToZero(row("Value"))
                scorelist.Add(biz)
            Next

            Return scorelist
        End Function
#End Region

#Region "Insert Methods"

        ''' <summary>
        ''' ScoreID is left out of the column list, so whatever the object holds there is ignored.
        ''' Every value, numeric ones included, is written inside single quotes. The result is
        ''' whatever AccessDb.Insert returns for this statement with True as its second argument.
        ''' </summary>
        Public Function Insert(ByVal biz As Common.Business.Score) As Integer
            Dim sb As New StringBuilder
            sb.Append("INSERT INTO [Scores] ( ")
            sb.Append("[CategoryID], ")
            sb.Append("[DateStamp], ")
            sb.Append("[ReviewID], ")
            sb.Append("[Value] ")
            sb.Append(") VALUES ( ")
            sb.Append("'" & biz.CategoryID.ToString & "'")
            sb.Append(", ")
            ' The invariant-culture pattern gives the same text on any machine: month and day have
            ' two digits and hours use the 24-hour clock, so two in the afternoon is written as
            ' "14".
            sb.Append("'" & biz.DateStamp.ToString("yyyy-MM-dd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "'")
            sb.Append(", ")
            sb.Append("'" & biz.ReviewID.ToString & "'")
            sb.Append(", ")
            sb.Append("'" & biz.Value.ToString & "'")
            sb.Append(")")
            Return AccessDb.Insert(sb.ToString, True)
        End Function

#End Region

#Region "Update Methods"

        ''' <summary>
        ''' Overwrites every non-key column of the row whose ScoreID equals biz.ScoreID, and if no
        ''' row has that ID nothing changes. DateStamp uses the same format as Insert, so both
        ''' writers store the same text for the same moment.
        ''' </summary>
        Public Sub Update(ByVal biz As Common.Business.Score)
            Dim sb As New StringBuilder
            sb.Append("UPDATE [Scores] ")
            sb.Append(" SET ")
            sb.Append(" [CategoryID]='" & biz.CategoryID.ToString & "', ")
            sb.Append(" [DateStamp]='" & biz.DateStamp.ToString("yyyy-MM-dd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "', ")
            sb.Append(" [ReviewID]='" & biz.ReviewID.ToString & "', ")
            sb.Append(" [Value]='" & biz.Value.ToString & "' ")
            sb.Append(" WHERE [ScoreID]=" & biz.ScoreID.ToString)
            AccessDb.Update(sb.ToString)
        End Sub

#End Region

#Region "Delete Methods"

        ''' <summary>
        ''' Any exception raised by the delete is passed on to the caller, so a failed delete
        ''' is not mistaken for a removed row.
        ''' </summary>
        Public Sub Delete(ByVal ScoreID As Integer)
            Try
                Dim sb As New StringBuilder
                ' Only the row with exactly this key is targeted, and a key that does not exist
                ' deletes nothing.
                sb.Append("DELETE * FROM [Scores] WHERE ")
                sb.Append(" [ScoreID]=" & ScoreID.ToString)
                Dim dt As DataTable = AccessDb.GetDataTable(sb.ToString)
            Catch se As Exception
                Throw
            End Try
        End Sub

        ''' <summary>
        ''' As in GetScoresWhere, the text after "WHERE " decides which rows are removed, and an
        ''' empty string produces an invalid statement.
        ''' </summary>
        Public Sub DeleteWhere(ByVal WhereSQL As String)
            Dim sb As New StringBuilder
            sb.Append("DELETE * FROM [Scores] WHERE ")
            sb.Append(WhereSQL)

            Dim dt As DataTable = AccessDb.GetDataTable(sb.ToString)
        End Sub

#End Region

        ''' <summary>
        ''' Counts by loading every Scores row and reading Rows.Count, so the cost grows with the
        ''' size of the table.
        ''' </summary>
        Public Function Count() As Integer
            Dim sb As New StringBuilder
            sb.Append("SELECT * FROM [Scores]")

            Dim dt As DataTable = AccessDb.GetDataTable(sb.ToString)
            Return dt.Rows.Count
        End Function

    End Class
End Namespace
