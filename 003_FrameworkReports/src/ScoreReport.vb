Imports Common.Reports

''' <summary>
''' Builds a four-column "Score" worksheet listing each score's ID, category name, review name and
''' value.
''' </summary>
Public Class ScoreReport
    Inherits XLReport

#Region " Private Members "
    ''' <summary>
    ''' Refers to the sheet table made in InitializeColumns, which InitializeRows fills.
    ''' </summary>
    Private m_Table As Table
#End Region

#Region " Constructor(s) "
    Public Sub New()
        MyBase.New()
        Me.Name = "ScoreReport"
        InitializeColumns()
    End Sub

    ''' <summary>
    ''' Only the report title changes; the sheet is still named "Score".
    ''' </summary>
    Public Sub New(ByVal Name As String)
        MyBase.New()
        Me.Name = Name
        InitializeColumns()
    End Sub
#End Region

#Region " Protected Methods "
    ''' <summary>
    ''' Reads scores through the facade and adds one four-cell row per score in column order. Errors
    ''' reach an ErrorDialog, and the Finally block always closes the progress form.
    ''' </summary>
    Protected Overrides Sub InitializeRows()
        Dim frm As New ProgressForm(Me.Name)
        Try
            Dim Facade As New Database.ScoreFacade
            Dim list As List(Of Common.Business.Score)
            Dim strWhere As String
            ' The base ID test skips scores with ID 0 and gives FilterBy something to join to with
            ' AND. With FilterBy "[Value]>5" the clause starts "[ScoreID]<>0  AND [Value]>5".
            strWhere = "[ScoreID]<>0 "
            If Me.FilterBy.Length > 0 Then
                strWhere &= " AND " & Me.FilterBy
            End If
            strWhere &= " "
            If Me.OrderBy.Length > 0 Then
                strWhere &= Me.OrderBy
            End If
            Try
                list = Facade.GetScoreListWhere(strWhere)
                frm.ProgressIndicator.Minimum = 0
                frm.ProgressIndicator.Maximum = list.Count
                frm.Show()
                frm.ShowStatus("Initializing Worksheet(s)...", False)
                frm.TopLevel = True

                Dim row As Row = Nothing
                Dim x As Integer = 1
                For x = 0 To list.Count - 1
                    ' Returning here leaves a partial sheet; Finally still runs.
                    If frm.IsCancelRequested() Then
                        Exit Sub
                    End If
                    row = New Row(x)
                    Try
                        Dim obj As Common.Business.Score
                        obj = list.Item(x)
                        Dim cellcategory As New Cell
                        ' The first cell is the ID, and it appears under the "Score" header. The
                        ' variable names cellcategory and cellscore do not decide placement; the
                        ' order of the Add calls does.
                        cellcategory.Value = obj.ScoreID.ToString
                        cellcategory.CellType = CellTypeEnum.String
                        row.Cells.Add(cellcategory)

                        Dim cellscore As New Cell
                        ' A missing Category or Review makes the ?. chain return Nothing, so that
                        ' cell is left without a value instead of failing.
                        cellscore.Value = obj.Category?.Name.ToString
                        cellscore.CellType = CellTypeEnum.String
                        row.Cells.Add(cellscore)

                        Dim cellreview As New Cell
                        cellreview.Value = obj.Review?.Name.ToString
                        cellreview.CellType = CellTypeEnum.String
                        row.Cells.Add(cellreview)

                        Dim cellvalue As New Cell
                        cellvalue.Value = obj.Value.ToString
                        cellvalue.CellType = CellTypeEnum.String
                        row.Cells.Add(cellvalue)

                    Catch ex As Exception

                    End Try

                    ' Exceptions from the cell code above are swallowed, so a failing score still
                    ' adds a row with fewer than four cells, and the loop continues.
                    m_Table.Rows.Add(row)
                    frm.ShowStatus("Adding rows... (" & x.ToString & ") Row(s) added", False)
                    ' The index is zero-based, so with ten scores the bar stops at 9 until Finally
                    ' sets it to 10.
                    frm.ProgressIndicator.Value = x
                    frm.Refresh()
                    Application.DoEvents()
                Next
            Catch ex As Exception
                ' The message is the only trace of the failure; InitializeRows returns normally
                ' afterwards.
                Dim msg As New ErrorDialog(ex.Message)
                msg.ShowDialog()
            End Try
        Finally
            frm.ShowStatus("Done", False)
            frm.ProgressIndicator.Value = frm.ProgressIndicator.Maximum
            frm.Refresh()
            frm.Hide()
            frm.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Builds the "Score" sheet with the Score, Category, Review and Value columns, indexed 1 to 4
    ''' at 125 wide, and adds it to Workbook once they exist.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeColumns()
        Dim sheet As New Sheet
        sheet.Name = "Score"
        sheet.Table.Name = "Score"
        m_Table = sheet.Table

        Dim cScore As New Column
        cScore.Name = "Score"
        cScore.Index = 1
        cScore.Width = 125
        m_Table.Columns.Add(cScore)

        Dim cCategory As New Column
        cCategory.Name = "Category"
        cCategory.Index = 2
        cCategory.Width = 125
        m_Table.Columns.Add(cCategory)

        Dim cReview As New Column
        cReview.Name = "Review"
        cReview.Index = 3
        cReview.Width = 125
        m_Table.Columns.Add(cReview)

        Dim cValue As New Column
        cValue.Name = "Value"
        cValue.Index = 4
        cValue.Width = 125
        m_Table.Columns.Add(cValue)

        Workbook.Worksheets.Add(sheet)
    End Sub

#End Region
End Class
