Imports Common.Reports
Imports Common

''' <summary>
''' Builds one "Applicant" sheet: the names, ID, address and contacts of each applicant, the
''' dates of birth, application and hire, the names of its lookups and the remaining fields.
''' </summary>
Public Class ApplicantReport
    Inherits XLReport
    ''' <summary>
    ''' Holds the table of the sheet built in InitializeColumns. InitializeRows adds every row here,
    ''' so the rows appear in the sheet that the constructor already put in Workbook.
    ''' </summary>
    Private m_Table As Table
    Sub New()
        Name = "ApplicantReport"
        ' Each construction creates and adds one more Applicant sheet to Workbook. The rows come
        ' later, from InitializeRows.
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

        Sheet.Name = "Applicant"
        Sheet.Table.Name = "Applicant"
        ' Keeps a reference to the sheet's own table, so the columns added below and the rows
        ' added later both go into this sheet.
        m_Table = Sheet.Table

        ' The 29 columns get Index 1 to 29, each 125 wide. InitializeRows adds its cells in
        ' exactly this order, so inserting or removing a column here needs the same change there.
        ' Otherwise every later value shifts under the wrong heading.
        objColumn = New Column
        objColumn.Name = "Last Name"
        objColumn.Index = 1
        objColumn.Width = 125
        m_Table.Columns.Add(objColumn)

        objColumn = New Column
        objColumn.Name = "First Name"
        objColumn.Index = 2
        objColumn.Width = 125
        m_Table.Columns.Add(objColumn)

        objColumn = New Column
        objColumn.Name = "Middle Name"
        objColumn.Index = 3
        objColumn.Width = 125
        m_Table.Columns.Add(objColumn)

        objColumn = New Column
        ' The column titled "Applicant" receives ApplicantID, not a name.
        objColumn.Name = "Applicant"
        objColumn.Index = 4
        objColumn.Width = 125
        m_Table.Columns.Add(objColumn)

        objColumn = New Column
        objColumn.Name = "Address1"
        objColumn.Index = 5
        objColumn.Width = 125
        m_Table.Columns.Add(objColumn)

        objColumn = New Column
        objColumn.Name = "Address2"
        objColumn.Index = 6
        objColumn.Width = 125
        m_Table.Columns.Add(objColumn)

        objColumn = New Column
        objColumn.Name = "Address3"
        objColumn.Index = 7
        objColumn.Width = 125
        m_Table.Columns.Add(objColumn)

        objColumn = New Column
        objColumn.Name = "City"
        objColumn.Index = 8
        objColumn.Width = 125
        m_Table.Columns.Add(objColumn)

        objColumn = New Column
        ' District, Gender, Code, Reference and Veteran Type are filled from the Name of a related
        ' record, not from its ID.
        objColumn.Name = "District"
        objColumn.Index = 9
        objColumn.Width = 125
        m_Table.Columns.Add(objColumn)

        objColumn = New Column
        objColumn.Name = "Zip"
        objColumn.Index = 10
        objColumn.Width = 125
        m_Table.Columns.Add(objColumn)

        objColumn = New Column
        objColumn.Name = "Home Phone"
        objColumn.Index = 11
        objColumn.Width = 125
        m_Table.Columns.Add(objColumn)

        objColumn = New Column
        objColumn.Name = "Office Phone"
        objColumn.Index = 12
        objColumn.Width = 125
        m_Table.Columns.Add(objColumn)

        objColumn = New Column
        objColumn.Name = "Cell Phone"
        objColumn.Index = 13
        objColumn.Width = 125
        m_Table.Columns.Add(objColumn)

        objColumn = New Column
        objColumn.Name = "Fax Phone"
        objColumn.Index = 14
        objColumn.Width = 125
        m_Table.Columns.Add(objColumn)

        objColumn = New Column
        objColumn.Name = "Email"
        objColumn.Index = 15
        objColumn.Width = 125
        m_Table.Columns.Add(objColumn)

        objColumn = New Column
        objColumn.Name = "Birth Date"
        objColumn.Index = 16
        objColumn.Width = 125
        m_Table.Columns.Add(objColumn)

        objColumn = New Column
        objColumn.Name = "Gender"
        objColumn.Index = 17
        objColumn.Width = 125
        m_Table.Columns.Add(objColumn)

        objColumn = New Column
        objColumn.Name = "Application Date"
        objColumn.Index = 18
        objColumn.Width = 125
        m_Table.Columns.Add(objColumn)

        objColumn = New Column
        objColumn.Name = "Date Hired"
        objColumn.Index = 19
        objColumn.Width = 125
        m_Table.Columns.Add(objColumn)

        objColumn = New Column
        objColumn.Name = "Code"
        objColumn.Index = 20
        objColumn.Width = 125
        m_Table.Columns.Add(objColumn)

        objColumn = New Column
        objColumn.Name = "Reference"
        objColumn.Index = 21
        objColumn.Width = 125
        m_Table.Columns.Add(objColumn)

        objColumn = New Column
        objColumn.Name = "Veteran Type"
        objColumn.Index = 22
        objColumn.Width = 125
        m_Table.Columns.Add(objColumn)

        objColumn = New Column
        objColumn.Name = "Tax Number"
        objColumn.Index = 23
        objColumn.Width = 125
        m_Table.Columns.Add(objColumn)

        objColumn = New Column
        objColumn.Name = "Exemptions"
        objColumn.Index = 24
        objColumn.Width = 125
        m_Table.Columns.Add(objColumn)

        objColumn = New Column
        objColumn.Name = "Wages"
        objColumn.Index = 25
        objColumn.Width = 125
        m_Table.Columns.Add(objColumn)

        objColumn = New Column
        objColumn.Name = "Degrees"
        objColumn.Index = 26
        objColumn.Width = 125
        m_Table.Columns.Add(objColumn)

        objColumn = New Column
        objColumn.Name = "Languages"
        objColumn.Index = 27
        objColumn.Width = 125
        m_Table.Columns.Add(objColumn)

        objColumn = New Column
        objColumn.Name = "Is Mobile"
        objColumn.Index = 28
        objColumn.Width = 125
        m_Table.Columns.Add(objColumn)

        objColumn = New Column
        objColumn.Name = "Comments"
        objColumn.Index = 29
        objColumn.Width = 125
        m_Table.Columns.Add(objColumn)

        ' The sheet joins Workbook only after all 29 columns exist, so a Workbook never holds this
        ' sheet without its headings.
        Workbook.Worksheets.Add(Sheet)
    End Sub

#End Region

    ''' <summary>
    ''' Queries the applicants that match the criteria and adds one row of 29 cells per applicant to
    ''' m_Table. A progress window reports each row, and a cancel request stops the loop between
    ''' rows.
    ''' </summary>
    Protected Overrides Sub InitializeRows()

        ' Created before both Try blocks so that Finally can always reach it, whether the loop
        ' ends, is cancelled or fails.
        Dim frmProgress As New ProgressForm(Name)

        Try
            Dim objApplicantFacade As Database.ApplicantFacade
            Dim intApplicantIndex As Integer
            Dim listofApplicant As List(Of Common.Business.Applicant)
            Dim SheetRow As Row
            Dim strCriteria As String
            Dim ctrlCell As Cell
            Dim objApplicant As Common.Business.Applicant

            Try
                objApplicantFacade = New Database.ApplicantFacade
                ' The base clause lets FilterBy be joined with AND whether or not a filter is set.
                ' FilterBy and OrderBy must not be Nothing, because Length is read on each. For
                ' example, FilterBy "[Exemptions]>1" gives "[ApplicantID]<>0  AND [Exemptions]>1
                ' ", and OrderBy is then appended unchanged. With both empty the result is
                ' "[ApplicantID]<>0  ".
                strCriteria = "[ApplicantID]<>0 "

                If FilterBy.Length > 0 Then
                    strCriteria &= " AND " & FilterBy
                End If
                strCriteria &= " "
                If OrderBy.Length > 0 Then
                    strCriteria &= OrderBy
                End If

                ' An exception from the query skips the loop entirely and goes to the outer catch,
                ' so no rows are added to the sheet.
                listofApplicant = objApplicantFacade.GetApplicantListWhere(strCriteria)

                ' The bar spans 0 to Count. Inside the loop it reaches only Count - 1, so Finally
                ' sets it to Maximum. With an empty list the loop never runs and Maximum is 0.
                frmProgress.ProgressIndicator.Minimum = 0
                frmProgress.ProgressIndicator.Maximum = listofApplicant.Count
                frmProgress.Show()
                frmProgress.ShowStatus("Initializing Worksheet(s)...", False)
                ' Set after Show so that the window is already visible when it becomes top-level.
                frmProgress.TopLevel = True

                intApplicantIndex = 0
                ' Walks the zero-based list from 0 to Count - 1. The same index becomes the row
                ' number passed to Row, so the first applicant is row 0.
                While intApplicantIndex <= listofApplicant.Count - 1

                    ' Checked before each row. Exit Sub still runs the outer Finally, which closes
                    ' the window. Rows already added stay in the table, so a cancelled report
                    ' holds a leading part of the list.
                    If frmProgress.IsCancelRequested() Then
                        Exit Sub
                    End If

                    ' A fresh Row is made for every applicant, so a row cut short by the catch
                    ' below never carries cells into the next one.
                    SheetRow = New Row(intApplicantIndex)

                    ' A related record that is not set gives an empty cell, and the cells after it
                    ' are still filled.
                    Try
                        ' If any read below throws, the catch leaves the row with only the cells
                        ' added before that field, and the remaining columns of that row stay
                        ' empty.
                        objApplicant = listofApplicant(intApplicantIndex)

                        ctrlCell = New Cell
                        ' A field read with ToString that holds Nothing as an object makes the
                        ' call throw, so the row stops at that column.
                        ctrlCell.Value = objApplicant.LastName.ToString
                        ctrlCell.CellType = CellTypeEnum.String
                        SheetRow.Cells.Add(ctrlCell)

                        ctrlCell = New Cell
                        ctrlCell.Value = objApplicant.FirstName.ToString
                        ctrlCell.CellType = CellTypeEnum.String
                        SheetRow.Cells.Add(ctrlCell)

                        ctrlCell = New Cell
                        ctrlCell.Value = objApplicant.MiddleName.ToString
                        ctrlCell.CellType = CellTypeEnum.String
                        SheetRow.Cells.Add(ctrlCell)

                        ctrlCell = New Cell
                        ctrlCell.Value = objApplicant.ApplicantID.ToString
                        ctrlCell.CellType = CellTypeEnum.String
                        SheetRow.Cells.Add(ctrlCell)

                        ctrlCell = New Cell
                        ctrlCell.Value = objApplicant.Address1.ToString
                        ctrlCell.CellType = CellTypeEnum.String
                        SheetRow.Cells.Add(ctrlCell)

                        ctrlCell = New Cell
                        ctrlCell.Value = objApplicant.Address2.ToString
                        ctrlCell.CellType = CellTypeEnum.String
                        SheetRow.Cells.Add(ctrlCell)

                        ctrlCell = New Cell
                        ctrlCell.Value = objApplicant.Address3.ToString
                        ctrlCell.CellType = CellTypeEnum.String
                        SheetRow.Cells.Add(ctrlCell)

                        ctrlCell = New Cell
                        ctrlCell.Value = objApplicant.City.ToString
                        ctrlCell.CellType = CellTypeEnum.String
                        SheetRow.Cells.Add(ctrlCell)

                        ctrlCell = New Cell
                        ' If District is set but its Name is Nothing, ToString still throws and
                        ' the row stops here. The same holds for the other lookups read through ?.
                        ctrlCell.Value = objApplicant.District?.Name.ToString
                        ctrlCell.CellType = CellTypeEnum.String
                        SheetRow.Cells.Add(ctrlCell)

                        ctrlCell = New Cell
                        ctrlCell.Value = objApplicant.Zip.ToString
                        ctrlCell.CellType = CellTypeEnum.String
                        SheetRow.Cells.Add(ctrlCell)

                        ctrlCell = New Cell
                        ctrlCell.Value = objApplicant.HomePhone.ToString
                        ctrlCell.CellType = CellTypeEnum.String
                        SheetRow.Cells.Add(ctrlCell)

                        ctrlCell = New Cell
                        ctrlCell.Value = objApplicant.OfficePhone.ToString
                        ctrlCell.CellType = CellTypeEnum.String
                        SheetRow.Cells.Add(ctrlCell)

                        ctrlCell = New Cell
                        ctrlCell.Value = objApplicant.CellPhone.ToString
                        ctrlCell.CellType = CellTypeEnum.String
                        SheetRow.Cells.Add(ctrlCell)

                        ctrlCell = New Cell
                        ctrlCell.Value = objApplicant.FaxPhone.ToString
                        ctrlCell.CellType = CellTypeEnum.String
                        SheetRow.Cells.Add(ctrlCell)

                        ctrlCell = New Cell
                        ctrlCell.Value = objApplicant.Email.ToString
                        ctrlCell.CellType = CellTypeEnum.String
                        SheetRow.Cells.Add(ctrlCell)

                        ctrlCell = New Cell
                        ' BirthDate, ApplicationDate and DateHired are written with their own
                        ' ToString, so the text follows the default format of their type.
                        ctrlCell.Value = objApplicant.BirthDate.ToString
                        ctrlCell.CellType = CellTypeEnum.String
                        SheetRow.Cells.Add(ctrlCell)

                        ctrlCell = New Cell
                        ctrlCell.Value = objApplicant.GenderType?.Name.ToString
                        ctrlCell.CellType = CellTypeEnum.String
                        SheetRow.Cells.Add(ctrlCell)

                        ctrlCell = New Cell
                        ctrlCell.Value = objApplicant.ApplicationDate.ToString
                        ctrlCell.CellType = CellTypeEnum.String
                        SheetRow.Cells.Add(ctrlCell)

                        ctrlCell = New Cell
                        ctrlCell.Value = objApplicant.DateHired.ToString
                        ctrlCell.CellType = CellTypeEnum.String
                        SheetRow.Cells.Add(ctrlCell)

                        ctrlCell = New Cell
                        ctrlCell.Value = objApplicant.Code?.Name.ToString
                        ctrlCell.CellType = CellTypeEnum.String
                        SheetRow.Cells.Add(ctrlCell)

                        ctrlCell = New Cell
                        ctrlCell.Value = objApplicant.Reference?.Name.ToString
                        ctrlCell.CellType = CellTypeEnum.String
                        SheetRow.Cells.Add(ctrlCell)

                        ctrlCell = New Cell
                        ctrlCell.Value = objApplicant.VeteranType?.Name.ToString
                        ctrlCell.CellType = CellTypeEnum.String
                        SheetRow.Cells.Add(ctrlCell)

                        ctrlCell = New Cell
                        ctrlCell.Value = objApplicant.TaxNumber.ToString
                        ctrlCell.CellType = CellTypeEnum.String
                        SheetRow.Cells.Add(ctrlCell)

                        ctrlCell = New Cell
                        ctrlCell.Value = objApplicant.Exemptions.ToString
                        ctrlCell.CellType = CellTypeEnum.String
                        SheetRow.Cells.Add(ctrlCell)

                        ctrlCell = New Cell
                        ctrlCell.Value = objApplicant.Wages.ToString
                        ctrlCell.CellType = CellTypeEnum.String
                        SheetRow.Cells.Add(ctrlCell)

                        ctrlCell = New Cell
                        ctrlCell.Value = objApplicant.Degrees.ToString
                        ctrlCell.CellType = CellTypeEnum.String
                        SheetRow.Cells.Add(ctrlCell)

                        ctrlCell = New Cell
                        ctrlCell.Value = objApplicant.Languages.ToString
                        ctrlCell.CellType = CellTypeEnum.String
                        SheetRow.Cells.Add(ctrlCell)

                        ctrlCell = New Cell
                        ' IsMobile is written as text, like every other cell here, because all
                        ' cells use the String cell type.
                        ctrlCell.Value = objApplicant.IsMobile.ToString
                        ctrlCell.CellType = CellTypeEnum.String
                        SheetRow.Cells.Add(ctrlCell)

                        ctrlCell = New Cell
                        ctrlCell.Value = objApplicant.Comments.ToString
                        ctrlCell.CellType = CellTypeEnum.String
                        SheetRow.Cells.Add(ctrlCell)

                    Catch ex As Exception

                    End Try
                    ' The row is added even when the inner catch stopped it early. Each applicant
                    ' therefore still gets exactly one row.
                    m_Table.Rows.Add(SheetRow)
                    ' Shows index + 1, so after the first row it reads (1) and after the last it
                    ' reads Count.
                    frmProgress.ShowStatus("Adding rows... (" & (intApplicantIndex + 1).ToString & ") Row(s) added", False)
                    ' Set to the zero-based index, so it trails the status count by one until
                    ' Finally fills the bar.
                    frmProgress.ProgressIndicator.Value = intApplicantIndex
                    frmProgress.Refresh()
                    ' Lets the progress window repaint and handle input between rows. Without it
                    ' the window would not update until the loop ends.
                    Application.DoEvents()

                    intApplicantIndex += 1
                End While
            Catch ex As Exception
                ' Failures in the query or the setup are shown in a modal dialog with the
                ' exception message. Finally then still closes the progress window.
                Dim frmError As New ErrorDialog(ex.Message)
                frmError.ShowDialog()
            End Try

        Finally
            ' Runs after completion, cancel and error alike. It fills the bar, then hides and
            ' closes the window.
            frmProgress.ShowStatus("Done", False)
            frmProgress.ProgressIndicator.Value = frmProgress.ProgressIndicator.Maximum
            frmProgress.Refresh()
            frmProgress.Hide()
            frmProgress.Close()
        End Try
    End Sub

End Class
