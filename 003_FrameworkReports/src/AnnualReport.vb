Imports Common.Reports
Imports Common

''' <summary>
''' Builds one "Annual" sheet: the employee and account of each annual balance, its value and
''' residual, then its ID and date stamp.
''' </summary>
Public Class AnnualReport
    Inherits XLReport
    ''' <summary>
    ''' Holds the table of the sheet built in InitializeColumns. InitializeRows adds its rows here,
    ''' so they land in the sheet that is already in Workbook.
    ''' </summary>
    Private m_Table As Table
    Sub New()
        Name = "AnnualReport"
        ' Each construction adds one more Annual sheet to Workbook.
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

    ''' <summary>
    ''' The debugger steps over this method rather than into it.
    ''' </summary>
    <DebuggerStepThrough()> _
    Private Sub InitializeColumns()
        Dim Sheet As New Sheet
        Dim objColumn As Column

        Sheet.Name = "Annual"
        Sheet.Table.Name = "Annual"
        ' Keeps a reference to the sheet's own table, so the columns below and the later rows go
        ' straight into the sheet added at the end.
        m_Table = Sheet.Table

        ' Columns get Index 1 to 6, each 125 wide. InitializeRows adds cells in the same order, so
        ' the nth cell falls under the nth heading and moving one shifts every later value.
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
        objColumn.Name = "Value"
        objColumn.Index = 3
        objColumn.Width = 125
        m_Table.Columns.Add(objColumn)

        objColumn = New Column
        objColumn.Name = "Residual"
        objColumn.Index = 4
        objColumn.Width = 125
        m_Table.Columns.Add(objColumn)

        objColumn = New Column
        ' The column titled "Annual" receives AnnualID, not a name.
        objColumn.Name = "Annual"
        objColumn.Index = 5
        objColumn.Width = 125
        m_Table.Columns.Add(objColumn)

        objColumn = New Column
        objColumn.Name = "Date Stamp"
        objColumn.Index = 6
        objColumn.Width = 125
        m_Table.Columns.Add(objColumn)

        Workbook.Worksheets.Add(Sheet)
    End Sub

#End Region

    ''' <summary>
    ''' Queries the annual records that match the criteria. It then adds one row per record to
    ''' m_Table while a progress window reports each step and can stop the loop.
    ''' </summary>
    Protected Overrides Sub InitializeRows()

        ' Created outside both Try blocks so that Finally can always close it, whether the loop
        ' ends, is cancelled or fails.
        Dim frmProgress As New ProgressForm(Name)

        Try
            Dim objAnnualFacade As Database.AnnualFacade
            Dim intAnnualIndex As Integer
            Dim listofAnnual As List(Of Common.Business.Annual)
            Dim SheetRow As Row
            Dim strCriteria As String
            Dim ctrlCell As Cell
            Dim objAnnual As Common.Business.Annual

            Try
                objAnnualFacade = New Database.AnnualFacade
                ' The base clause lets FilterBy be joined with AND. FilterBy and OrderBy must not
                ' be Nothing, because Length is read on each. For example, FilterBy "[Residual]>0"
                ' gives "[AnnualID]<>0  AND [Residual]>0 ", and OrderBy is appended as given.
                strCriteria = "[AnnualID]<>0 "

                If FilterBy.Length > 0 Then
                    strCriteria &= " AND " & FilterBy
                End If
                strCriteria &= " "
                If OrderBy.Length > 0 Then
                    strCriteria &= OrderBy
                End If

                listofAnnual = objAnnualFacade.GetAnnualListWhere(strCriteria)

                frmProgress.ProgressIndicator.Minimum = 0
                ' The bar spans 0 to Count. The loop sets it to at most Count - 1 and Finally sets
                ' it to Maximum. With no records the loop is skipped.
                frmProgress.ProgressIndicator.Maximum = listofAnnual.Count
                frmProgress.Show()
                frmProgress.ShowStatus("Initializing Worksheet(s)...", False)
                frmProgress.TopLevel = True

                intAnnualIndex = 0
                ' Walks the zero-based list from 0 to Count - 1. The same index is used as the row
                ' number.
                While intAnnualIndex <= listofAnnual.Count - 1

                    ' Checked before each row. Exit Sub still runs Finally, and rows already added
                    ' stay in the table.
                    If frmProgress.IsCancelRequested() Then
                        Exit Sub
                    End If

                    SheetRow = New Row(intAnnualIndex)

                    ' A related record that is not set gives an empty cell, and the cells after it
                    ' are still filled.
                    Try
                        objAnnual = listofAnnual(intAnnualIndex)

                        ctrlCell = New Cell
                        ' If Employee is set but its Name is Nothing, ToString throws. The catch
                        ' then ends the row at this cell.
                        ctrlCell.Value = objAnnual.Employee?.Name.ToString
                        ctrlCell.CellType = CellTypeEnum.String
                        SheetRow.Cells.Add(ctrlCell)

                        ctrlCell = New Cell
                        ctrlCell.Value = objAnnual.Account?.Name.ToString
                        ctrlCell.CellType = CellTypeEnum.String
                        SheetRow.Cells.Add(ctrlCell)

                        ctrlCell = New Cell
                        ctrlCell.Value = objAnnual.Value.ToString
                        ctrlCell.CellType = CellTypeEnum.String
                        SheetRow.Cells.Add(ctrlCell)

                        ctrlCell = New Cell
                        ctrlCell.Value = objAnnual.Residual.ToString
                        ctrlCell.CellType = CellTypeEnum.String
                        SheetRow.Cells.Add(ctrlCell)

                        ctrlCell = New Cell
                        ctrlCell.Value = objAnnual.AnnualID.ToString
                        ctrlCell.CellType = CellTypeEnum.String
                        SheetRow.Cells.Add(ctrlCell)

                        ctrlCell = New Cell
                        ctrlCell.Value = objAnnual.DateStamp.ToString
                        ctrlCell.CellType = CellTypeEnum.String
                        SheetRow.Cells.Add(ctrlCell)

                    Catch ex As Exception

                    End Try
                    ' The row is added even when the inner catch cut it short.
                    m_Table.Rows.Add(SheetRow)
                    ' Shows index + 1, so after the first row it reads (1).
                    frmProgress.ShowStatus("Adding rows... (" & (intAnnualIndex + 1).ToString & ") Row(s) added", False)
                    frmProgress.ProgressIndicator.Value = intAnnualIndex
                    frmProgress.Refresh()
                    ' Lets the progress window repaint and handle input between rows.
                    Application.DoEvents()

                    intAnnualIndex += 1
                End While
            Catch ex As Exception
                ' Failures in the query or the setup are shown in a modal dialog with the
                ' exception message. Finally then still closes the progress window.
                Dim frmError As New ErrorDialog(ex.Message)
                frmError.ShowDialog()
            End Try

        Finally
            ' Runs after completion, cancel and error alike. It fills the bar before hiding and
            ' closing the window.
            frmProgress.ShowStatus("Done", False)
            frmProgress.ProgressIndicator.Value = frmProgress.ProgressIndicator.Maximum
            frmProgress.Refresh()
            frmProgress.Hide()
            frmProgress.Close()
        End Try
    End Sub

End Class
