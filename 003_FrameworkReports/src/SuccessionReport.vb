' Builds a one-sheet spreadsheet report of succession records. Both constructors call
' InitializeColumns, which creates the Succession sheet, keeps its table in m_Table and adds the
' sheet to the inherited Workbook. InitializeRows later fills that same table. Rows come from
' SuccessionFacade, filtered and sorted by the inherited FilterBy and OrderBy text, with one row
' of eight string cells per record, while a progress form shows the count and allows cancelling.
Option Strict On
Option Explicit On 


Imports Common.Reports

Public Class SuccessionReport
    Inherits XLReport

    ''' <summary>
    ''' Shared by InitializeColumns, which sets it, and InitializeRows, which appends to it. The
    ''' constructors make sure it is set before any rows are loaded.
    ''' </summary>
    Private m_Table As Common.Reports.Table

    Public Sub New()
        MyBase.Name = "SuccessionReport"
        InitializeColumns()
    End Sub

    Public Sub New(ByVal Name As String)
        MyBase.Name = Name
        InitializeColumns()
    End Sub

    ''' <summary>
    ''' InitializeRows adds cells in this same column order, so a column added, removed or moved
    ''' here needs the matching change there.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeColumns()
        Dim wSheet As Common.Reports.Sheet
        Dim wColumn As Common.Reports.Column

        wSheet = New Common.Reports.Sheet
        wSheet.Name = "Succession"
        wSheet.Table.Name = "Succession"
        m_Table = wSheet.Table

        wColumn = New Common.Reports.Column
        wColumn.Name = "Eligibility Date"
        wColumn.Index = 1
        wColumn.Width = 125
        m_Table.Columns.Add(wColumn)

        ' Holds the record's SuccessionID rather than a name.
        wColumn = New Common.Reports.Column
        wColumn.Name = "Succession"
        wColumn.Index = 2
        wColumn.Width = 125
        m_Table.Columns.Add(wColumn)

        wColumn = New Common.Reports.Column
        wColumn.Name = "Department"
        wColumn.Index = 3
        wColumn.Width = 125
        m_Table.Columns.Add(wColumn)

        wColumn = New Common.Reports.Column
        wColumn.Name = "Employee"
        wColumn.Index = 4
        wColumn.Width = 125
        m_Table.Columns.Add(wColumn)

        wColumn = New Common.Reports.Column
        wColumn.Name = "Location"
        wColumn.Index = 5
        wColumn.Width = 125
        m_Table.Columns.Add(wColumn)

        wColumn = New Common.Reports.Column
        wColumn.Name = "Position"
        wColumn.Index = 6
        wColumn.Width = 125
        m_Table.Columns.Add(wColumn)

        wColumn = New Common.Reports.Column
        wColumn.Name = "Probability"
        wColumn.Index = 7
        wColumn.Width = 125
        m_Table.Columns.Add(wColumn)

        wColumn = New Common.Reports.Column
        wColumn.Name = "Risk"
        wColumn.Index = 8
        wColumn.Width = 125
        m_Table.Columns.Add(wColumn)

        Workbook.Worksheets.Add(wSheet)
    End Sub

    ''' <summary>
    ''' A query error ends in an error dialog. An error while reading one record only shortens that
    ''' row. Every path closes the progress form.
    ''' </summary>
    Protected Overrides Sub InitializeRows()
        Dim wProgress As ProgressForm = New ProgressForm(MyBase.Name)
        Try
            Dim mFacade As Database.SuccessionFacade
            Dim wCount As Integer
            Dim wBusinessObjects As List(Of Common.Business.Succession)
            Dim wRow As Common.Reports.Row
            Dim wWhere As String
            Dim wBusinessObject As Common.Business.Succession
            Dim wCell, wSuccessionCell, wDepartmentCell, wEmployeeCell, wLocationCell, wPositionCell, wProbabilityCell, wRiskCell As Common.Reports.Cell

            Try
                mFacade = New Database.SuccessionFacade
                ' ID 0 is excluded, which gives a base clause that FilterBy can be joined to with
                ' AND. With FilterBy F and OrderBy O the text passed on is "[SuccessionID]<>0  AND
                ' F O". With both empty it is just the base clause followed by two spaces.
                wWhere = "[SuccessionID]<>0 "
                If FilterBy.Length > 0 Then
                    wWhere += " AND " & FilterBy
                End If
                wWhere += " "
                If OrderBy.Length > 0 Then
                    wWhere += OrderBy
                End If
                wBusinessObjects = mFacade.GetSuccessionListWhere(wWhere)

                wProgress.ProgressIndicator.Minimum = 0
                wProgress.ProgressIndicator.Maximum = wBusinessObjects.Count
                wProgress.Show()

                wProgress.ShowStatus("Initializing Worksheet(s)...", False)

                wProgress.TopLevel = True

                wRow = Nothing

                wCount = 1
                For wCount = 0 To wBusinessObjects.Count - 1
                    ' Cancelling keeps the rows added so far, and the Finally block still closes
                    ' the form.
                    If wProgress.IsCancelRequested() Then Exit Sub

                    wRow = New Common.Reports.Row(wCount)

                    ' Any exception here skips the rest of this record's cells, for example a
                    ' related object whose Name is Nothing. The shorter row is still added below.
                    Try
                        wBusinessObject = wBusinessObjects.Item(wCount)

                        wCell = New Common.Reports.Cell
                        wCell.Value = wBusinessObject.EligibilityDate.ToString
                        wCell.CellType = Common.Reports.CellTypeEnum.String
                        wRow.Cells.Add(wCell)

                        wSuccessionCell = New Common.Reports.Cell
                        wSuccessionCell.Value = wBusinessObject.SuccessionID.ToString
                        wSuccessionCell.CellType = Common.Reports.CellTypeEnum.String
                        wRow.Cells.Add(wSuccessionCell)

                        wDepartmentCell = New Common.Reports.Cell
                        ' The ?. operator gives Nothing when no Department is set, so the cell is
                        ' left without a value instead of failing the row.
                        wDepartmentCell.Value = wBusinessObject.Department?.Name.ToString
                        wDepartmentCell.CellType = Common.Reports.CellTypeEnum.String
                        wRow.Cells.Add(wDepartmentCell)

                        wEmployeeCell = New Common.Reports.Cell
                        wEmployeeCell.Value = wBusinessObject.Employee?.Name.ToString
                        wEmployeeCell.CellType = Common.Reports.CellTypeEnum.String
                        wRow.Cells.Add(wEmployeeCell)

                        wLocationCell = New Common.Reports.Cell
                        wLocationCell.Value = wBusinessObject.Location?.Name.ToString
                        wLocationCell.CellType = Common.Reports.CellTypeEnum.String
                        wRow.Cells.Add(wLocationCell)

                        wPositionCell = New Common.Reports.Cell
                        wPositionCell.Value = wBusinessObject.Position?.Name.ToString
                        wPositionCell.CellType = Common.Reports.CellTypeEnum.String
                        wRow.Cells.Add(wPositionCell)

                        wProbabilityCell = New Common.Reports.Cell
                        wProbabilityCell.Value = wBusinessObject.Probability.ToString
                        wProbabilityCell.CellType = Common.Reports.CellTypeEnum.String
                        wRow.Cells.Add(wProbabilityCell)

                        wRiskCell = New Common.Reports.Cell
                        wRiskCell.Value = wBusinessObject.Risk.ToString
                        wRiskCell.CellType = Common.Reports.CellTypeEnum.String
                        wRow.Cells.Add(wRiskCell)
                    Catch ex As Exception

                    End Try

                    m_Table.Rows.Add(wRow)

                    ' wCount is zero-based, so the first record reports "(0) Row(s) added".
                    wProgress.ShowStatus("Adding rows... (" & wCount.ToString & ") Row(s) added", False)
                    wProgress.ProgressIndicator.Value = wCount
                    wProgress.Refresh()
                    ' Processes pending window messages so the progress form repaints and can
                    ' register a cancel before the next record.
                    Application.DoEvents()

                Next
            Catch ex As Exception
                Dim wMessage As ErrorDialog = New ErrorDialog(ex.Message)
                wMessage.ShowDialog()
            End Try
        Finally
            ' Also runs after a cancel or an error, setting the bar to full before hiding and
            ' closing the form.
            wProgress.ShowStatus("Done", False)
            wProgress.ProgressIndicator.Value = wProgress.ProgressIndicator.Maximum
            wProgress.Refresh()

            wProgress.Hide()
            wProgress.Close()
        End Try
    End Sub
End Class
