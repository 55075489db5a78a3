' Builds a one-sheet spreadsheet report of target records with six columns. The constructors set
' the report name and run InitializeColumns, which adds the Target sheet to the inherited Workbook
' and keeps its table in m_Table. InitializeRows then queries TargetFacade with the inherited
' FilterBy and OrderBy and appends one row of string cells per record, in column order, while a
' progress form tracks the count.
Option Strict On
Option Explicit On 


Imports Common.Reports

Public Class TargetReport
    Inherits XLReport

    Private m_Table As Common.Reports.Table

    ''' <summary>
    ''' Without an argument the report is named TargetReport. Either constructor builds the columns
    ''' at once, so m_Table is set before InitializeRows uses it.
    ''' </summary>
    Public Sub New()
        MyBase.Name = "TargetReport"
        InitializeColumns()
    End Sub

    Public Sub New(ByVal Name As String)
        MyBase.Name = Name
        InitializeColumns()
    End Sub

    ''' <summary>
    ''' Column indexes count from 1, while rows in InitializeRows count from 0.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeColumns()
        Dim wSheet As Common.Reports.Sheet
        Dim wColumn As Common.Reports.Column

        wSheet = New Common.Reports.Sheet
        wSheet.Name = "Target"
        wSheet.Table.Name = "Target"
        m_Table = wSheet.Table

        wColumn = New Common.Reports.Column
        wColumn.Name = "Name"
        wColumn.Index = 1
        wColumn.Width = 125
        m_Table.Columns.Add(wColumn)

        ' This column shows the TargetID, which is the second cell of each row.
        wColumn = New Common.Reports.Column
        wColumn.Name = "Target"
        wColumn.Index = 2
        wColumn.Width = 125
        m_Table.Columns.Add(wColumn)

        wColumn = New Common.Reports.Column
        wColumn.Name = "Employee"
        wColumn.Index = 3
        wColumn.Width = 125
        m_Table.Columns.Add(wColumn)

        wColumn = New Common.Reports.Column
        wColumn.Name = "Is Eligible"
        wColumn.Index = 4
        wColumn.Width = 125
        m_Table.Columns.Add(wColumn)

        wColumn = New Common.Reports.Column
        wColumn.Name = "Value"
        wColumn.Index = 5
        wColumn.Width = 125
        m_Table.Columns.Add(wColumn)

        wColumn = New Common.Reports.Column
        wColumn.Name = "Year"
        wColumn.Index = 6
        wColumn.Width = 125
        m_Table.Columns.Add(wColumn)

        Workbook.Worksheets.Add(wSheet)
    End Sub

    Protected Overrides Sub InitializeRows()
        Dim wProgress As ProgressForm = New ProgressForm(MyBase.Name)
        Try
            Dim mFacade As Database.TargetFacade
            Dim wCount As Integer
            Dim wBusinessObjects As List(Of Common.Business.Target)
            Dim wRow As Common.Reports.Row
            Dim wWhere As String
            Dim wBusinessObject As Common.Business.Target
            Dim wCell, wTargetCell, wEmployeeCell, wIsEligibleCell, wValueCell, wYearCell As Common.Reports.Cell

            Try
                mFacade = New Database.TargetFacade
                ' Starting from "[TargetID]<>0 " lets a nonempty FilterBy be appended after AND,
                ' and OrderBy follows a single space. So FilterBy "X" with an empty OrderBy gives
                ' "[TargetID]<>0  AND X ".
                wWhere = "[TargetID]<>0 "
                If FilterBy.Length > 0 Then
                    wWhere += " AND " & FilterBy
                End If
                wWhere += " "
                If OrderBy.Length > 0 Then
                    wWhere += OrderBy
                End If
                wBusinessObjects = mFacade.GetTargetListWhere(wWhere)

                wProgress.ProgressIndicator.Minimum = 0
                ' With no records the maximum is 0, the loop body never runs, and the sheet keeps
                ' only its header columns.
                wProgress.ProgressIndicator.Maximum = wBusinessObjects.Count
                wProgress.Show()

                wProgress.ShowStatus("Initializing Worksheet(s)...", False)

                wProgress.TopLevel = True

                wRow = Nothing

                wCount = 1
                For wCount = 0 To wBusinessObjects.Count - 1
                    If wProgress.IsCancelRequested() Then Exit Sub

                    ' Row numbers follow list positions, starting at 0 for the first record.
                    wRow = New Common.Reports.Row(wCount)

                    ' An exception while reading this record ends its cells early. The row is
                    ' still added with the cells already made.
                    Try
                        wBusinessObject = wBusinessObjects.Item(wCount)

                        wCell = New Common.Reports.Cell
                        wCell.Value = wBusinessObject.Name.ToString
                        wCell.CellType = Common.Reports.CellTypeEnum.String
                        wRow.Cells.Add(wCell)

                        wTargetCell = New Common.Reports.Cell
                        wTargetCell.Value = wBusinessObject.TargetID.ToString
                        wTargetCell.CellType = Common.Reports.CellTypeEnum.String
                        wRow.Cells.Add(wTargetCell)

                        wEmployeeCell = New Common.Reports.Cell
                        ' If no Employee is set, ?. yields Nothing and the cell stays empty
                        ' instead of raising an error.
                        wEmployeeCell.Value = wBusinessObject.Employee?.Name.ToString
                        wEmployeeCell.CellType = Common.Reports.CellTypeEnum.String
                        wRow.Cells.Add(wEmployeeCell)

                        wIsEligibleCell = New Common.Reports.Cell
                        wIsEligibleCell.Value = wBusinessObject.IsEligible.ToString
                        wIsEligibleCell.CellType = Common.Reports.CellTypeEnum.String
                        wRow.Cells.Add(wIsEligibleCell)

                        wValueCell = New Common.Reports.Cell
                        wValueCell.Value = wBusinessObject.Value.ToString
                        wValueCell.CellType = Common.Reports.CellTypeEnum.String
                        wRow.Cells.Add(wValueCell)

                        wYearCell = New Common.Reports.Cell
                        wYearCell.Value = wBusinessObject.Year.ToString
                        wYearCell.CellType = Common.Reports.CellTypeEnum.String
                        wRow.Cells.Add(wYearCell)
                    Catch ex As Exception

                    End Try

                    m_Table.Rows.Add(wRow)

                    wProgress.ShowStatus("Adding rows... (" & wCount.ToString & ") Row(s) added", False)
                    ' The value lags the row count by one because wCount starts at 0. The Finally
                    ' block sets it to the maximum at the end.
                    wProgress.ProgressIndicator.Value = wCount
                    wProgress.Refresh()
                    Application.DoEvents()

                Next
            Catch ex As Exception
                ' Errors raised outside the per-record block, such as a failed facade query, land
                ' here and are shown in a modal dialog. Rows already added remain in the table.
                Dim wMessage As ErrorDialog = New ErrorDialog(ex.Message)
                wMessage.ShowDialog()
            End Try
        Finally
            ' Runs on every exit, including Exit Sub after a cancel, so the progress form is
            ' closed.
            wProgress.ShowStatus("Done", False)
            wProgress.ProgressIndicator.Value = wProgress.ProgressIndicator.Maximum
            wProgress.Refresh()

            wProgress.Hide()
            wProgress.Close()
        End Try
    End Sub
End Class
