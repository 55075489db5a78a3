Imports Common.Reports
Imports Common

''' <summary>
''' Builds one "Accrual" sheet: the employee and account of each accrual, its dates, the
''' time taken and the comment, then its ID and date stamp.
''' </summary>
Public Class AccrualReport
    Inherits XLReport
    ''' <summary>
    ''' Builds one workbook sheet for accrual records. The constructor defines its eight columns and
    ''' adds the sheet to Workbook, and InitializeRows later fills that sheet's table with one row
    ''' per accrual. InitializeRows takes its records from a query built from FilterBy and OrderBy,
    ''' and shows a progress window that can cancel the fill. m_Table is the state the two steps
    ''' share.
    ''' </summary>
    Private m_Table As Table
    Sub New()
        Name = "AccrualReport"
        InitializeColumns()
    End Sub
    ''' <summary>
    ''' The Name passed here titles the progress window. Both constructors add the sheet to
    ''' Workbook.
    ''' </summary>
    Sub New(ByVal Name As String)
        Me.Name = Name
        InitializeColumns()
    End Sub

#Region " Column Initializations "

    <DebuggerStepThrough()> _
    Private Sub InitializeColumns()
        Dim Sheet As New Sheet
        Dim objColumn As Column

        Sheet.Name = "Accrual"
        Sheet.Table.Name = "Accrual"
        ' Keeping the table here lets InitializeRows add rows to the same sheet that was already
        ' placed in Workbook.
        m_Table = Sheet.Table

        ' Cells carry no index of their own, so each cell lands under the column whose Index
        ' matches the order in which InitializeRows adds it. The "Accrual" column, Index 7,
        ' receives AccrualID.
        objColumn = New Column
        objColumn.Name = "Employee"
        objColumn.Index = 1
        objColumn.Width = 125
        m_Table.Columns.Add(objColumn)

        objColumn = New Column
        objColumn.Name = "Account"
        objColumn.Index = 2
        objColumn.Width = 125
        m_Table.Columns.Add(objColumn)

        objColumn = New Column
        objColumn.Name = "Start Date"
        objColumn.Index = 3
        objColumn.Width = 125
        m_Table.Columns.Add(objColumn)

        objColumn = New Column
        objColumn.Name = "End Date"
        objColumn.Index = 4
        objColumn.Width = 125
        m_Table.Columns.Add(objColumn)

        objColumn = New Column
        objColumn.Name = "Taken"
        objColumn.Index = 5
        objColumn.Width = 125
        m_Table.Columns.Add(objColumn)

        objColumn = New Column
        objColumn.Name = "Comment"
        objColumn.Index = 6
        objColumn.Width = 125
        m_Table.Columns.Add(objColumn)

        objColumn = New Column
        objColumn.Name = "Accrual"
        objColumn.Index = 7
        objColumn.Width = 125
        m_Table.Columns.Add(objColumn)

        objColumn = New Column
        objColumn.Name = "Date Stamp"
        objColumn.Index = 8
        objColumn.Width = 125
        m_Table.Columns.Add(objColumn)

        Workbook.Worksheets.Add(Sheet)
    End Sub

#End Region

    Protected Overrides Sub InitializeRows()

        Dim frmProgress As New ProgressForm(Name)

        Try
            Dim objAccrualFacade As Database.AccrualFacade
            Dim intAccrualIndex As Integer
            Dim listofAccrual As List(Of Common.Business.Accrual)
            Dim SheetRow As Row
            Dim strCriteria As String
            Dim ctrlCell As Cell
            Dim objAccrual As Common.Business.Accrual

            Try
                objAccrualFacade = New Database.AccrualFacade
                ' This condition keeps every record with a non-zero id. FilterBy is ANDed on, then
                ' OrderBy follows a space. For example, FilterBy "[EmployeeID]=3" and OrderBy
                ' "ORDER BY StartDate" give "[AccrualID]<>0  AND [EmployeeID]=3 ORDER BY
                ' StartDate". OrderBy has to carry its own keyword, since none is added here.
                strCriteria = "[AccrualID]<>0 "

                If FilterBy.Length > 0 Then
                    strCriteria &= " AND " & FilterBy
                End If
                strCriteria &= " "
                If OrderBy.Length > 0 Then
                    strCriteria &= OrderBy
                End If

                listofAccrual = objAccrualFacade.GetAccrualListWhere(strCriteria)

                frmProgress.ProgressIndicator.Minimum = 0
                ' The bar runs from 0 to Count, but the loop sets it to the zero-based index, so
                ' it reaches only Count-1. The Finally block moves it to Maximum.
                frmProgress.ProgressIndicator.Maximum = listofAccrual.Count
                frmProgress.Show()
                frmProgress.ShowStatus("Initializing Worksheet(s)...", False)
                frmProgress.TopLevel = True

                intAccrualIndex = 0
                While intAccrualIndex <= listofAccrual.Count - 1

                    ' Cancelling leaves the rows added so far in the table. The Finally block
                    ' still closes the progress window.
                    If frmProgress.IsCancelRequested() Then
                        Exit Sub
                    End If

                    SheetRow = New Row(intAccrualIndex)

                    ' A related record that is not set gives an empty cell, and the cells after it
                    ' are still filled.
                    Try
                        objAccrual = listofAccrual(intAccrualIndex)

                        ctrlCell = New Cell
                        ' Every cell is a String cell. Dates, numbers and ids are written with
                        ' ToString rather than as typed values.
                        ctrlCell.Value = objAccrual.Employee?.Name.ToString
                        ctrlCell.CellType = CellTypeEnum.String
                        SheetRow.Cells.Add(ctrlCell)

                        ctrlCell = New Cell
                        ctrlCell.Value = objAccrual.Account?.Name.ToString
                        ctrlCell.CellType = CellTypeEnum.String
                        SheetRow.Cells.Add(ctrlCell)

                        ctrlCell = New Cell
                        ctrlCell.Value = objAccrual.StartDate.ToString
                        ctrlCell.CellType = CellTypeEnum.String
                        SheetRow.Cells.Add(ctrlCell)

                        ctrlCell = New Cell
                        ctrlCell.Value = objAccrual.EndDate.ToString
                        ctrlCell.CellType = CellTypeEnum.String
                        SheetRow.Cells.Add(ctrlCell)

                        ctrlCell = New Cell
                        ctrlCell.Value = objAccrual.Taken.ToString
                        ctrlCell.CellType = CellTypeEnum.String
                        SheetRow.Cells.Add(ctrlCell)

                        ctrlCell = New Cell
                        ctrlCell.Value = objAccrual.Comment.ToString
                        ctrlCell.CellType = CellTypeEnum.String
                        SheetRow.Cells.Add(ctrlCell)

                        ctrlCell = New Cell
                        ctrlCell.Value = objAccrual.AccrualID.ToString
                        ctrlCell.CellType = CellTypeEnum.String
                        SheetRow.Cells.Add(ctrlCell)

                        ctrlCell = New Cell
                        ctrlCell.Value = objAccrual.DateStamp.ToString
                        ctrlCell.CellType = CellTypeEnum.String
                        SheetRow.Cells.Add(ctrlCell)

                    Catch ex As Exception

                    End Try
                    ' The row is added even when the inner Catch fired. A record that fails
                    ' partway therefore gives a row with fewer than eight cells.
                    m_Table.Rows.Add(SheetRow)
                    frmProgress.ShowStatus("Adding rows... (" & (intAccrualIndex + 1).ToString & ") Row(s) added", False)
                    frmProgress.ProgressIndicator.Value = intAccrualIndex
                    frmProgress.Refresh()
                    ' The loop runs on the thread that owns the form. Without DoEvents, the window
                    ' would not repaint or receive a cancel click until the whole list was done.
                    Application.DoEvents()

                    intAccrualIndex += 1
                End While
            Catch ex As Exception
                ' A failing query or any other error outside the per-row Try ends the loop. The
                ' message is shown in a modal dialog before the Finally block runs.
                Dim frmError As New ErrorDialog(ex.Message)
                frmError.ShowDialog()
            End Try

        Finally
            ' This runs on a normal finish, on cancel and on error alike, so the progress window
            ' is always hidden and closed.
            frmProgress.ShowStatus("Done", False)
            frmProgress.ProgressIndicator.Value = frmProgress.ProgressIndicator.Maximum
            frmProgress.Refresh()
            frmProgress.Hide()
            frmProgress.Close()
        End Try
    End Sub

End Class
