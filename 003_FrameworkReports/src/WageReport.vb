' Builds a one-sheet spreadsheet report of wage records with twelve columns: state, overtime rate,
' WageID, employee, the Federal, Insurance, Medicare, Other and Social Security values, tax
' status, value and wage type. Both constructors call InitializeColumns, which sets m_Table to the
' new Wage sheet's table and adds the sheet to the inherited Workbook. InitializeRows fetches
' records from WageFacade using the inherited FilterBy and OrderBy, turns each into a row of
' string cells in column order, and keeps a cancellable progress form updated until it closes that
' form in its Finally block.
Option Strict On
Option Explicit On 


Imports Common.Reports

Public Class WageReport
    Inherits XLReport

    ''' <summary>
    ''' Set once in InitializeColumns and appended to in InitializeRows, so InitializeColumns has to
    ''' run in the constructor before rows can be loaded.
    ''' </summary>
    Private m_Table As Common.Reports.Table

    Public Sub New()
        MyBase.Name = "WageReport"
        InitializeColumns()
    End Sub

    ''' <summary>
    ''' Uses the caller's name, which InitializeRows also passes to the progress form.
    ''' </summary>
    Public Sub New(ByVal Name As String)
        MyBase.Name = Name
        InitializeColumns()
    End Sub

    ''' <summary>
    ''' Each column here pairs with the cell added in the same position in InitializeRows. The
    ''' twelve must stay in step, or values land under the wrong header.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeColumns()
        Dim wSheet As Common.Reports.Sheet
        Dim wColumn As Common.Reports.Column

        wSheet = New Common.Reports.Sheet
        wSheet.Name = "Wage"
        wSheet.Table.Name = "Wage"
        m_Table = wSheet.Table

        wColumn = New Common.Reports.Column
        wColumn.Name = "State"
        wColumn.Index = 1
        wColumn.Width = 125
        m_Table.Columns.Add(wColumn)

        wColumn = New Common.Reports.Column
        wColumn.Name = "Overtime Rate"
        wColumn.Index = 2
        wColumn.Width = 125
        m_Table.Columns.Add(wColumn)

        ' The Wage column shows the record's WageID.
        wColumn = New Common.Reports.Column
        wColumn.Name = "Wage"
        wColumn.Index = 3
        wColumn.Width = 125
        m_Table.Columns.Add(wColumn)

        wColumn = New Common.Reports.Column
        wColumn.Name = "Employee"
        wColumn.Index = 4
        wColumn.Width = 125
        m_Table.Columns.Add(wColumn)

        wColumn = New Common.Reports.Column
        wColumn.Name = "Federal"
        wColumn.Index = 5
        wColumn.Width = 125
        m_Table.Columns.Add(wColumn)

        wColumn = New Common.Reports.Column
        wColumn.Name = "Insurance"
        wColumn.Index = 6
        wColumn.Width = 125
        m_Table.Columns.Add(wColumn)

        wColumn = New Common.Reports.Column
        wColumn.Name = "Medicare"
        wColumn.Index = 7
        wColumn.Width = 125
        m_Table.Columns.Add(wColumn)

        wColumn = New Common.Reports.Column
        wColumn.Name = "Other"
        wColumn.Index = 8
        wColumn.Width = 125
        m_Table.Columns.Add(wColumn)

        wColumn = New Common.Reports.Column
        wColumn.Name = "Social Security"
        wColumn.Index = 9
        wColumn.Width = 125
        m_Table.Columns.Add(wColumn)

        wColumn = New Common.Reports.Column
        wColumn.Name = "Tax Status"
        wColumn.Index = 10
        wColumn.Width = 125
        m_Table.Columns.Add(wColumn)

        wColumn = New Common.Reports.Column
        wColumn.Name = "Value"
        wColumn.Index = 11
        wColumn.Width = 125
        m_Table.Columns.Add(wColumn)

        wColumn = New Common.Reports.Column
        wColumn.Name = "Wage Type"
        wColumn.Index = 12
        wColumn.Width = 125
        m_Table.Columns.Add(wColumn)

        ' One sheet is added per construction, with all twelve columns already in place.
        Workbook.Worksheets.Add(wSheet)
    End Sub

    ''' <summary>
    ''' Fetches and writes all rows. An error in one record shortens only that row, an error in the
    ''' query shows an ErrorDialog, and every path ends by closing the progress form.
    ''' </summary>
    Protected Overrides Sub InitializeRows()
        Dim wProgress As ProgressForm = New ProgressForm(MyBase.Name)
        Try
            Dim mFacade As Database.WageFacade
            Dim wCount As Integer
            Dim wBusinessObjects As List(Of Common.Business.Wage)
            Dim wRow As Common.Reports.Row
            Dim wWhere As String
            Dim wBusinessObject As Common.Business.Wage
            Dim wStateCell, wOvertimeRateCell, wWageCell, wEmployeeCell, wFederalCell, wInsuranceCell, wMedicareCell, wOtherCell, wSocialSecurityCell, wTaxStatusCell, wValueCell, wWageTypeCell As Common.Reports.Cell

            Try
                mFacade = New Database.WageFacade
                ' The base clause drops WageID 0 so FilterBy can follow after AND. FilterBy F and
                ' OrderBy O give "[WageID]<>0  AND F O", and with both empty the facade receives
                ' "[WageID]<>0  ".
                wWhere = "[WageID]<>0 "
                If FilterBy.Length > 0 Then
                    wWhere += " AND " & FilterBy
                End If
                wWhere += " "
                If OrderBy.Length > 0 Then
                    wWhere += OrderBy
                End If
                wBusinessObjects = mFacade.GetWageListWhere(wWhere)

                wProgress.ProgressIndicator.Minimum = 0
                ' With an empty list the maximum is 0 and the loop is skipped, leaving a sheet
                ' with headers only.
                wProgress.ProgressIndicator.Maximum = wBusinessObjects.Count
                wProgress.Show()

                wProgress.ShowStatus("Initializing Worksheet(s)...", False)

                wProgress.TopLevel = True

                wRow = Nothing

                wCount = 1
                For wCount = 0 To wBusinessObjects.Count - 1
                    ' On cancel the rows added so far stay in m_Table and the Finally block still
                    ' runs.
                    If wProgress.IsCancelRequested() Then Exit Sub

                    ' Row numbers are zero-based list positions, while column indexes start at 1.
                    wRow = New Common.Reports.Row(wCount)

                    ' If any read fails, such as a lookup of Employee or WageType, the remaining
                    ' cells are skipped. The row is still added below, shorter than twelve cells.
                    Try
                        ' The item is taken by index, so wCount serves as list position, row
                        ' number and progress value.
                        wBusinessObject = wBusinessObjects.Item(wCount)

                        wStateCell = New Common.Reports.Cell
                        ' Every value is stored as text through ToString and marked as a string
                        ' cell, whatever its type.
                        wStateCell.Value = wBusinessObject.State.ToString
                        wStateCell.CellType = Common.Reports.CellTypeEnum.String
                        wRow.Cells.Add(wStateCell)

                        wOvertimeRateCell = New Common.Reports.Cell
                        wOvertimeRateCell.Value = wBusinessObject.OvertimeRate.ToString
                        wOvertimeRateCell.CellType = Common.Reports.CellTypeEnum.String
                        wRow.Cells.Add(wOvertimeRateCell)

                        wWageCell = New Common.Reports.Cell
                        wWageCell.Value = wBusinessObject.WageID.ToString
                        wWageCell.CellType = Common.Reports.CellTypeEnum.String
                        wRow.Cells.Add(wWageCell)

                        wEmployeeCell = New Common.Reports.Cell
                        ' Related objects contribute their Name. An Employee or WageType that is not
                        ' set leaves its cell empty.
                        wEmployeeCell.Value = wBusinessObject.Employee?.Name.ToString
                        wEmployeeCell.CellType = Common.Reports.CellTypeEnum.String
                        wRow.Cells.Add(wEmployeeCell)

                        wFederalCell = New Common.Reports.Cell
                        wFederalCell.Value = wBusinessObject.Federal.ToString
                        wFederalCell.CellType = Common.Reports.CellTypeEnum.String
                        wRow.Cells.Add(wFederalCell)

                        wInsuranceCell = New Common.Reports.Cell
                        wInsuranceCell.Value = wBusinessObject.Insurance.ToString
                        wInsuranceCell.CellType = Common.Reports.CellTypeEnum.String
                        wRow.Cells.Add(wInsuranceCell)

                        wMedicareCell = New Common.Reports.Cell
                        wMedicareCell.Value = wBusinessObject.Medicare.ToString
                        wMedicareCell.CellType = Common.Reports.CellTypeEnum.String
                        wRow.Cells.Add(wMedicareCell)

                        wOtherCell = New Common.Reports.Cell
                        wOtherCell.Value = wBusinessObject.Other.ToString
                        wOtherCell.CellType = Common.Reports.CellTypeEnum.String
                        wRow.Cells.Add(wOtherCell)

                        wSocialSecurityCell = New Common.Reports.Cell
                        wSocialSecurityCell.Value = wBusinessObject.SocialSecurity.ToString
                        wSocialSecurityCell.CellType = Common.Reports.CellTypeEnum.String
                        wRow.Cells.Add(wSocialSecurityCell)

                        wTaxStatusCell = New Common.Reports.Cell
                        wTaxStatusCell.Value = wBusinessObject.TaxStatus.ToString
                        wTaxStatusCell.CellType = Common.Reports.CellTypeEnum.String
                        wRow.Cells.Add(wTaxStatusCell)

                        wValueCell = New Common.Reports.Cell
                        wValueCell.Value = wBusinessObject.Value.ToString
                        wValueCell.CellType = Common.Reports.CellTypeEnum.String
                        wRow.Cells.Add(wValueCell)

                        wWageTypeCell = New Common.Reports.Cell
                        wWageTypeCell.Value = wBusinessObject.WageType?.Name.ToString
                        wWageTypeCell.CellType = Common.Reports.CellTypeEnum.String
                        wRow.Cells.Add(wWageTypeCell)
                    Catch ex As Exception

                    End Try

                    m_Table.Rows.Add(wRow)

                    ' Because wCount starts at 0, the first record reports "(0) Row(s) added" and
                    ' the last reports one less than the total.
                    wProgress.ShowStatus("Adding rows... (" & wCount.ToString & ") Row(s) added", False)
                    wProgress.ProgressIndicator.Value = wCount
                    wProgress.Refresh()
                    ' Pumps pending window messages so the form repaints and a cancel can be
                    ' picked up at the next record.
                    Application.DoEvents()

                Next
            Catch ex As Exception
                ' Reached for errors outside the per-record block. The message is shown modally,
                ' and any rows added before the error remain.
                Dim wMessage As ErrorDialog = New ErrorDialog(ex.Message)
                wMessage.ShowDialog()
            End Try
        Finally
            ' Runs after success, error or cancel alike, pushing the bar to its maximum before
            ' hiding and closing the form.
            wProgress.ShowStatus("Done", False)
            wProgress.ProgressIndicator.Value = wProgress.ProgressIndicator.Maximum
            wProgress.Refresh()

            wProgress.Hide()
            wProgress.Close()
        End Try
    End Sub
End Class
