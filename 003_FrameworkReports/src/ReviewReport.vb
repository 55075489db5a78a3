Imports Common.Reports

''' <summary>
''' Builds one worksheet named "Review" with eight fixed columns when constructed, then fills it in
''' InitializeRows with one row per review returned by the facade.
''' </summary>
Public Class ReviewReport
    Inherits XLReport

#Region " Private Members "
    ''' <summary>
    ''' Holds the Table of the sheet made in InitializeColumns; both constructors set it, so
    ''' InitializeRows always has a table to add rows to.
    ''' </summary>
    Private m_Table As Table
#End Region

#Region " Constructor(s) "
    ''' <summary>
    ''' The default name also becomes the title passed to the progress form in InitializeRows.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        Me.Name = "ReviewReport"
        InitializeColumns()
    End Sub

    ''' <summary>
    ''' Only the report name changes; the sheet and table are still named "Review".
    ''' </summary>
    Public Sub New(ByVal Name As String)
        MyBase.New()
        Me.Name = Name
        InitializeColumns()
    End Sub
#End Region

#Region " Protected Methods "

    ''' <summary>
    ''' Loads the reviews, then turns each one into a row whose cells follow the column order set in
    ''' InitializeColumns. Errors from the load or the loop appear in an ErrorDialog and are not
    ''' rethrown. The Finally block closes the progress form on every path, including a cancel.
    ''' </summary>
    Protected Overrides Sub InitializeRows()
        Dim frm As New ProgressForm(Me.Name)
        Try
            Dim Facade As New Database.ReviewFacade
            Dim list As List(Of Common.Business.Review)
            Dim strWhere As String
            ' The ID test gives a base condition that the optional filter can be joined to with
            ' AND, and it leaves out any row whose ID is 0. For example, FilterBy "[Score]>3" with
            ' OrderBy "ORDER BY [Name]" gives "[ReviewID]<>0  AND [Score]>3 ORDER BY [Name]".
            strWhere = "[ReviewID]<>0 "
            If Me.FilterBy.Length > 0 Then
                strWhere &= " AND " & Me.FilterBy
            End If
            strWhere &= " "
            If Me.OrderBy.Length > 0 Then
                strWhere &= Me.OrderBy
            End If
            Try
                list = Facade.GetReviewListWhere(strWhere)
                frm.ProgressIndicator.Minimum = 0
                ' Inside the loop the bar is set to the zero-based index, so three reviews leave
                ' it at 2. Finally then moves it to 3.
                frm.ProgressIndicator.Maximum = list.Count
                frm.Show()
                frm.ShowStatus("Initializing Worksheet(s)...", False)
                frm.TopLevel = True

                Dim row As Row = Nothing
                Dim x As Integer = 1
                For x = 0 To list.Count - 1
                    ' A cancel returns at once, and the rows added so far stay in m_Table.
                    If frm.IsCancelRequested() Then
                        Exit Sub
                    End If
                    row = New Row(x)
                    Try
                        Dim obj As Common.Business.Review
                        obj = list.Item(x)
                        Dim cellname As New Cell
                        ' Cells land under headers by position only, not by variable name. Here
                        ' cellcomments holds ReviewDate under "Review Date", and cellemployee
                        ' holds Comments under "Comments", so reordering these blocks moves values
                        ' under other headers.
                        cellname.Value = obj.Name.ToString
                        cellname.CellType = CellTypeEnum.String
                        row.Cells.Add(cellname)

                        Dim cellcomments As New Cell
                        cellcomments.Value = obj.ReviewDate.ToString
                        cellcomments.CellType = CellTypeEnum.String
                        row.Cells.Add(cellcomments)

                        Dim cellemployee As New Cell
                        cellemployee.Value = obj.Comments.ToString
                        cellemployee.CellType = CellTypeEnum.String
                        row.Cells.Add(cellemployee)

                        Dim cellreview As New Cell
                        cellreview.Value = obj.ReviewID.ToString
                        cellreview.CellType = CellTypeEnum.String
                        row.Cells.Add(cellreview)

                        Dim celliscompleted As New Cell
                        ' When Employee is Nothing, the ?. chain gives Nothing and the cell gets
                        ' no value instead of an exception; ReviewType below works the same way.
                        celliscompleted.Value = obj.Employee?.Name.ToString
                        celliscompleted.CellType = CellTypeEnum.String
                        row.Cells.Add(celliscompleted)

                        Dim cellreviewtype As New Cell
                        cellreviewtype.Value = obj.IsCompleted.ToString
                        cellreviewtype.CellType = CellTypeEnum.String
                        row.Cells.Add(cellreviewtype)

                        Dim cellscore As New Cell
                        cellscore.Value = obj.ReviewType?.Name.ToString
                        cellscore.CellType = CellTypeEnum.String
                        row.Cells.Add(cellscore)

                        Dim cellstatus As New Cell
                        cellstatus.Value = obj.Score.ToString
                        cellstatus.CellType = CellTypeEnum.String
                        row.Cells.Add(cellstatus)

                    Catch ex As Exception

                    End Try

                    ' Any exception raised while building the cells is swallowed above. The row is
                    ' still added with only the cells made before the failure, and the loop goes
                    ' on to the next review.
                    m_Table.Rows.Add(row)
                    ' The number shown is the zero-based index, so the first row reports 0.
                    frm.ShowStatus("Adding rows... (" & x.ToString & ") Row(s) added", False)
                    frm.ProgressIndicator.Value = x
                    frm.Refresh()
                    ' Lets the progress form repaint and take input while this loop runs on the UI
                    ' thread.
                    Application.DoEvents()
                Next
            Catch ex As Exception
                ' Only the message is shown, and InitializeRows then returns normally with
                ' whatever rows were already added.
                Dim msg As New ErrorDialog(ex.Message)
                msg.ShowDialog()
            End Try
        Finally
            ' This runs after success, error or cancel alike, so "Done" and a full bar appear in
            ' every case.
            frm.ShowStatus("Done", False)
            frm.ProgressIndicator.Value = frm.ProgressIndicator.Maximum
            frm.Refresh()
            frm.Hide()
            frm.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Makes the "Review" sheet and keeps its table in m_Table. It then adds eight columns, each
    ''' 125 wide and numbered 1 to 8, and registers the sheet with Workbook only after every column
    ''' is in place.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeColumns()
        Dim sheet As New Sheet
        sheet.Name = "Review"
        sheet.Table.Name = "Review"
        m_Table = sheet.Table

        Dim cName As New Column
        cName.Name = "Name"
        cName.Index = 1
        cName.Width = 125
        m_Table.Columns.Add(cName)

        Dim cComments As New Column
        cComments.Name = "Review Date"
        cComments.Index = 2
        cComments.Width = 125
        m_Table.Columns.Add(cComments)

        Dim cEmployee As New Column
        cEmployee.Name = "Comments"
        cEmployee.Index = 3
        cEmployee.Width = 125
        m_Table.Columns.Add(cEmployee)

        Dim cReview As New Column
        cReview.Name = "Review"
        cReview.Index = 4
        cReview.Width = 125
        m_Table.Columns.Add(cReview)

        Dim cIsCompleted As New Column
        cIsCompleted.Name = "Employee"
        cIsCompleted.Index = 5
        cIsCompleted.Width = 125
        m_Table.Columns.Add(cIsCompleted)

        Dim cReviewType As New Column
        cReviewType.Name = "Is Completed"
        cReviewType.Index = 6
        cReviewType.Width = 125
        m_Table.Columns.Add(cReviewType)

        Dim cScore As New Column
        cScore.Name = "Review Type"
        cScore.Index = 7
        cScore.Width = 125
        m_Table.Columns.Add(cScore)

        Dim cStatus As New Column
        cStatus.Name = "Score"
        cStatus.Index = 8
        cStatus.Width = 125
        m_Table.Columns.Add(cStatus)

        Workbook.Worksheets.Add(sheet)
    End Sub

#End Region
End Class
