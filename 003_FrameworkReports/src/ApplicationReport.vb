' Builds a one-sheet spreadsheet report of applications. The constructors name the report and lay
' out four columns on a new sheet added to the inherited Workbook. The InitializeRows override
' later fills that sheet's table from Database.ApplicationFacade, adding one row per returned
' record. Records are selected with an ID test joined to the inherited FilterBy and OrderBy. A
' ProgressForm tracks the loop and lets the user cancel it, and query errors appear in an
' ErrorDialog instead of reaching the caller.
Imports Common.Reports
Imports Common

Public Class ApplicationReport
    Inherits XLReport
    ''' <summary>
    ''' Set from the new sheet's Table in InitializeColumns and used by InitializeRows to add rows,
    ''' so both constructors build the columns first.
    ''' </summary>
    Private m_Table As Table
    Sub New()
        Name = "ApplicationReport"
        InitializeColumns()
    End Sub
    Sub New(ByVal Name As String)
        Me.Name = Name
        InitializeColumns()
    End Sub

#Region " Column Initializations "

    ''' <summary>
    ''' The debugger steps over this method. Cells in InitializeRows get no index, so adding them in
    ''' this column order (1 to 4) is the only thing that pairs each value with its header.
    ''' </summary>
    <DebuggerStepThrough()> _
    Private Sub InitializeColumns()
        Dim Sheet As New Sheet
        Dim objColumn As Column

        Sheet.Name = "Application"
        Sheet.Table.Name = "Application"
        m_Table = Sheet.Table

        objColumn = New Column
        objColumn.Name = "Application"
        objColumn.Index = 1
        objColumn.Width = 125
        m_Table.Columns.Add(objColumn)

        objColumn = New Column
        objColumn.Name = "Applicant"
        objColumn.Index = 2
        objColumn.Width = 125
        m_Table.Columns.Add(objColumn)

        objColumn = New Column
        objColumn.Name = "Department"
        objColumn.Index = 3
        objColumn.Width = 125
        m_Table.Columns.Add(objColumn)

        objColumn = New Column
        objColumn.Name = "Position"
        objColumn.Index = 4
        objColumn.Width = 125
        m_Table.Columns.Add(objColumn)

        Workbook.Worksheets.Add(Sheet)
    End Sub

#End Region

    Protected Overrides Sub InitializeRows()

        Dim frmProgress As New ProgressForm(Name)

        Try
            Dim objApplicationFacade As Database.ApplicationFacade
            Dim intApplicationIndex As Integer
            Dim listofApplication As List(Of Common.Business.Application)
            Dim SheetRow As Row
            Dim strCriteria As String

            Dim ctrlCell As Cell
            Dim ctrlCell1 As Cell
            Dim ctrlCell2 As Cell
            Dim ctrlCell3 As Cell
            Dim objApplication As Common.Business.Application

            Try
                objApplicationFacade = New Database.ApplicationFacade

                ' The fixed ID test gives FilterBy a clause to follow with AND. Example: FilterBy
                ' "[DepartmentID]=3" with empty OrderBy gives "[ApplicationID]<>0  AND
                ' [DepartmentID]=3 ".
                strCriteria = "[ApplicationID]<>0 "

                ' FilterBy and OrderBy are read through Length, so Nothing in either throws here
                ' and ends in the error dialog.
                If FilterBy.Length > 0 Then
                    strCriteria &= " AND " & FilterBy
                End If
                strCriteria &= " "
                ' OrderBy is appended as is, with no keyword added, so it must be a complete
                ' clause by itself.
                If OrderBy.Length > 0 Then
                    strCriteria &= OrderBy
                End If


                listofApplication = objApplicationFacade.GetApplicationListWhere(strCriteria)

                frmProgress.ProgressIndicator.Minimum = 0
                ' Value runs from 0 to Count - 1 in the loop, and Finally then sets it to Maximum.
                ' With 3 records the bar shows 0, 1, 2 and finally 3.
                frmProgress.ProgressIndicator.Maximum = listofApplication.Count
                frmProgress.Show()
                frmProgress.ShowStatus("Initializing Worksheet(s)...", False)
                frmProgress.TopLevel = True

                SheetRow = Nothing

                intApplicationIndex = 1
                intApplicationIndex = 0
                ' An empty list skips the loop and leaves a sheet with headers only.
                While intApplicationIndex <= listofApplication.Count - 1

                    If frmProgress.IsCancelRequested() Then
                        ' Leaving from inside Try still runs Finally, so the progress window
                        ' closes. Rows already added stay in the table.
                        Exit Sub
                    End If

                    SheetRow = New Row(intApplicationIndex)

                    ' If a field read throws, for example when the Applicant lookup fails, the row
                    ' is still added with only the cells set before the failure.
                    Try
                        objApplication = listofApplication(intApplicationIndex)

                        ctrlCell3 = New Cell
                        ctrlCell3.Value = objApplication.ApplicationID.ToString
                        ctrlCell3.CellType = CellTypeEnum.String
                        SheetRow.Cells.Add(ctrlCell3)

                        ctrlCell = New Cell
                        ' A Nothing Applicant stops the ?. chain, and the cell gets Nothing
                        ' instead of an error.
                        ctrlCell.Value = objApplication.Applicant?.Name.ToString
                        ctrlCell.CellType = CellTypeEnum.String
                        SheetRow.Cells.Add(ctrlCell)

                        ctrlCell1 = New Cell
                        ctrlCell1.Value = objApplication.Department?.Name.ToString
                        ctrlCell1.CellType = CellTypeEnum.String
                        SheetRow.Cells.Add(ctrlCell1)

                        ctrlCell2 = New Cell
                        ctrlCell2.Value = objApplication.Position?.Name.ToString
                        ctrlCell2.CellType = CellTypeEnum.String
                        SheetRow.Cells.Add(ctrlCell2)
                    Catch ex As Exception

                    End Try
                    m_Table.Rows.Add(SheetRow)
                    frmProgress.ShowStatus("Adding rows... (" & intApplicationIndex.ToString & ") Row(s) added", False)
                    frmProgress.ProgressIndicator.Value = intApplicationIndex
                    frmProgress.Refresh()
                    ' Pumps pending window messages, so the progress form repaints and the next
                    ' IsCancelRequested check can see a cancel click.
                    Application.DoEvents()

                    intApplicationIndex += 1
                End While
            Catch ex As Exception
                Dim frmError As New ErrorDialog(ex.Message)
                frmError.ShowDialog()
            End Try

        Finally
            frmProgress.ShowStatus("Done", False)
            frmProgress.ProgressIndicator.Value = frmProgress.ProgressIndicator.Maximum
            frmProgress.Refresh()
            frmProgress.Hide()
            frmProgress.Close()
        End Try
    End Sub

End Class
