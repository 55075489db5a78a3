' Builds a one-sheet spreadsheet report with one row per company returned by the data layer and
' one text cell per company field. Both constructors call InitializeColumns, which creates the
' sheet, keeps its table in m_Table and defines 33 header columns. InitializeRows asks
' CompanyFacade for the matching companies and appends one row per company to that same table.
' Rows rely on the columns being built first. Cells line up with the headers only by the order in
' which they are added, so changes to either method must be mirrored in the other.
Imports Common.Reports
Imports Database

Public Class CompanyReport
    Inherits XLReport

    ''' <summary>
    ''' Table of the single worksheet. InitializeColumns sets it and InitializeRows fills it, so it
    ''' stays Nothing until a constructor has run InitializeColumns.
    ''' </summary>
    Private m_Table As Table
#Region " Initializing Routines "

    ''' <summary>
    ''' Default report, named after the class. Both constructors build the columns at once, so the
    ''' sheet is already in the workbook before any rows are requested.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        Me.Name = "CompanyReport"

        ' Initialize Columns
        Me.InitializeColumns()
    End Sub

    ''' <summary>
    ''' Same as the default constructor but with a caller-chosen Name, which InitializeRows also
    ''' passes to its ProgressForm.
    ''' </summary>
    Public Sub New(ByVal Name As String)
        MyBase.New()
        Me.Name = Name

        ' Initialize Columns
        Me.InitializeColumns()
    End Sub

#End Region

#Region " Worksheet Base Variables "

    ''' <summary>
    ''' Builds the report's only sheet and its header columns. The attribute makes the debugger step
    ''' over this long setup body rather than into it.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeColumns()

        Dim Worksheet As New Sheet

        ' Set the Worksheet Name
        Worksheet.Name = "Company"

        ' Set the Table Name
        Worksheet.Table.Name = "Company"
        ' Kept in the field so that InitializeRows adds its rows to the same table whose columns
        ' are defined below.
        Me.m_Table = Worksheet.Table

        ' Initialize the Columns for Report
        Dim LegalNameColumn As New Column
        Dim Address1Column As New Column
        Dim Address2Column As New Column
        Dim ZipCodeColumn As New Column
        Dim TaxNumberColumn As New Column
        Dim FaxNumberColumn As New Column
        Dim PhoneNumberColumn As New Column
        Dim FirstValidPostingDateColumn As New Column
        Dim EmailColumn As New Column
        Dim DistrictColumn As New Column
        Dim EmployeesSetupColumn As New Column
        Dim FirstDayOfWeekDayColumn As New Column
        Dim LastBackedUpDateTimeColumn As New Column
        Dim LogoColumn As New Column
        Dim NameColumn As New Column
        Dim NumberColumn As New Column
        Dim PositionsSetupColumn As New Column
        Dim PrintZeroLinesColumn As New Column
        Dim RestoredByColumn As New Column
        Dim RestoredDateTimeColumn As New Column
        Dim SharedDirectoryColumn As New Column
        Dim StartDateTimeColumn As New Column
        Dim TemplateDirectoryColumn As New Column
        Dim UseChangeLogColumn As New Column
        Dim WebsiteColumn As New Column
        Dim CompanyIDColumn As New Column
        Dim AccountsSetupColumn As New Column
        Dim AllowRemindersColumn As New Column
        Dim CityColumn As New Column
        Dim CompanySetupColumn As New Column
        Dim CountyColumn As New Column
        Dim CustomersSetupColumn As New Column
        Dim DepartmentsSetupColumn As New Column

        ' Set column ordinals and text
        LegalNameColumn.Name = "Legal Name"
        ' Index runs from 1 to 33 with no gaps, and every width is 125. Cells in InitializeRows
        ' carry no column reference, so these blocks must stay in the same order as the cell
        ' blocks there; a new column needs its cell inserted at the same position.
        LegalNameColumn.Index = 1
        LegalNameColumn.Width = 125
        Me.m_Table.Columns.Add(LegalNameColumn)

        Address1Column.Name = "Address1"
        Address1Column.Index = 2
        Address1Column.Width = 125
        Me.m_Table.Columns.Add(Address1Column)

        Address2Column.Name = "Address2"
        Address2Column.Index = 3
        Address2Column.Width = 125
        Me.m_Table.Columns.Add(Address2Column)

        ZipCodeColumn.Name = "Zip Code"
        ZipCodeColumn.Index = 4
        ZipCodeColumn.Width = 125
        Me.m_Table.Columns.Add(ZipCodeColumn)

        TaxNumberColumn.Name = "Tax Number"
        TaxNumberColumn.Index = 5
        TaxNumberColumn.Width = 125
        Me.m_Table.Columns.Add(TaxNumberColumn)

        FaxNumberColumn.Name = "Fax Number"
        FaxNumberColumn.Index = 6
        FaxNumberColumn.Width = 125
        Me.m_Table.Columns.Add(FaxNumberColumn)

        PhoneNumberColumn.Name = "Phone Number"
        PhoneNumberColumn.Index = 7
        PhoneNumberColumn.Width = 125
        Me.m_Table.Columns.Add(PhoneNumberColumn)

        FirstValidPostingDateColumn.Name = "First Valid Posting Date"
        FirstValidPostingDateColumn.Index = 8
        FirstValidPostingDateColumn.Width = 125
        Me.m_Table.Columns.Add(FirstValidPostingDateColumn)

        EmailColumn.Name = "Email"
        EmailColumn.Index = 9
        EmailColumn.Width = 125
        Me.m_Table.Columns.Add(EmailColumn)

        DistrictColumn.Name = "District"
        DistrictColumn.Index = 10
        DistrictColumn.Width = 125
        Me.m_Table.Columns.Add(DistrictColumn)

        EmployeesSetupColumn.Name = "Employees Setup"
        EmployeesSetupColumn.Index = 11
        EmployeesSetupColumn.Width = 125
        Me.m_Table.Columns.Add(EmployeesSetupColumn)

        FirstDayOfWeekDayColumn.Name = "First Day Of Week Day"
        FirstDayOfWeekDayColumn.Index = 12
        FirstDayOfWeekDayColumn.Width = 125
        Me.m_Table.Columns.Add(FirstDayOfWeekDayColumn)

        LastBackedUpDateTimeColumn.Name = "Last Backed Up Date Time"
        LastBackedUpDateTimeColumn.Index = 13
        LastBackedUpDateTimeColumn.Width = 125
        Me.m_Table.Columns.Add(LastBackedUpDateTimeColumn)

        LogoColumn.Name = "Logo"
        LogoColumn.Index = 14
        LogoColumn.Width = 125
        Me.m_Table.Columns.Add(LogoColumn)

        NameColumn.Name = "Name"
        NameColumn.Index = 15
        NameColumn.Width = 125
        Me.m_Table.Columns.Add(NameColumn)

        NumberColumn.Name = "Number"
        NumberColumn.Index = 16
        NumberColumn.Width = 125
        Me.m_Table.Columns.Add(NumberColumn)

        PositionsSetupColumn.Name = "Positions Setup"
        PositionsSetupColumn.Index = 17
        PositionsSetupColumn.Width = 125
        Me.m_Table.Columns.Add(PositionsSetupColumn)

        PrintZeroLinesColumn.Name = "Print Zero Lines"
        PrintZeroLinesColumn.Index = 18
        PrintZeroLinesColumn.Width = 125
        Me.m_Table.Columns.Add(PrintZeroLinesColumn)

        ' The header reads Restored By User, while its cell is filled from the Name of RestoredBy.
        RestoredByColumn.Name = "Restored By User"
        RestoredByColumn.Index = 19
        RestoredByColumn.Width = 125
        Me.m_Table.Columns.Add(RestoredByColumn)

        RestoredDateTimeColumn.Name = "Restored Date Time"
        RestoredDateTimeColumn.Index = 20
        RestoredDateTimeColumn.Width = 125
        Me.m_Table.Columns.Add(RestoredDateTimeColumn)

        SharedDirectoryColumn.Name = "Shared Directory"
        SharedDirectoryColumn.Index = 21
        SharedDirectoryColumn.Width = 125
        Me.m_Table.Columns.Add(SharedDirectoryColumn)

        StartDateTimeColumn.Name = "Start Date Time"
        StartDateTimeColumn.Index = 22
        StartDateTimeColumn.Width = 125
        Me.m_Table.Columns.Add(StartDateTimeColumn)

        TemplateDirectoryColumn.Name = "Template Directory"
        TemplateDirectoryColumn.Index = 23
        TemplateDirectoryColumn.Width = 125
        Me.m_Table.Columns.Add(TemplateDirectoryColumn)

        UseChangeLogColumn.Name = "Use Change Log"
        UseChangeLogColumn.Index = 24
        UseChangeLogColumn.Width = 125
        Me.m_Table.Columns.Add(UseChangeLogColumn)

        WebsiteColumn.Name = "Website"
        WebsiteColumn.Index = 25
        WebsiteColumn.Width = 125
        Me.m_Table.Columns.Add(WebsiteColumn)

        ' The id column's header text is Company, not CompanyID; its cell holds the CompanyID
        ' value.
        CompanyIDColumn.Name = "Company"
        CompanyIDColumn.Index = 26
        CompanyIDColumn.Width = 125
        Me.m_Table.Columns.Add(CompanyIDColumn)

        AccountsSetupColumn.Name = "Accounts Setup"
        AccountsSetupColumn.Index = 27
        AccountsSetupColumn.Width = 125
        Me.m_Table.Columns.Add(AccountsSetupColumn)

        AllowRemindersColumn.Name = "Allow Reminders"
        AllowRemindersColumn.Index = 28
        AllowRemindersColumn.Width = 125
        Me.m_Table.Columns.Add(AllowRemindersColumn)

        CityColumn.Name = "City"
        CityColumn.Index = 29
        CityColumn.Width = 125
        Me.m_Table.Columns.Add(CityColumn)

        CompanySetupColumn.Name = "Company Setup"
        CompanySetupColumn.Index = 30
        CompanySetupColumn.Width = 125
        Me.m_Table.Columns.Add(CompanySetupColumn)

        CountyColumn.Name = "County"
        CountyColumn.Index = 31
        CountyColumn.Width = 125
        Me.m_Table.Columns.Add(CountyColumn)

        CustomersSetupColumn.Name = "Customers Setup"
        CustomersSetupColumn.Index = 32
        CustomersSetupColumn.Width = 125
        Me.m_Table.Columns.Add(CustomersSetupColumn)

        DepartmentsSetupColumn.Name = "Departments Setup"
        DepartmentsSetupColumn.Index = 33
        DepartmentsSetupColumn.Width = 125
        Me.m_Table.Columns.Add(DepartmentsSetupColumn)

        Me.Workbook.Worksheets.Add(Worksheet)

    End Sub

#End Region

#Region " Abstract Methods "

    ''' <summary>
    ''' Fetches the companies that match the base report's FilterBy and OrderBy, then turns each one
    ''' into a row of 33 string cells in m_Table while a progress form shows how far it has got.
    ''' Cancelling stops before the next company and keeps the rows already added. An error inside
    ''' one row only loses the rest of that row, while an error outside the loop shows a dialog and
    ''' ends the run. The Finally block closes the progress form in every case.
    ''' </summary>
    Protected Overrides Sub InitializeRows()
        ' Created before the Try so that the Finally block can always reach it, even when the
        ' fetch fails before the form is shown.
        Dim Progress As New ProgressForm(Me.Name)
        Try
            Dim CompanyFacade As New Database.CompanyFacade
            Dim I As Integer

            ' Filled once by the facade before the loop; the loop only reads it by index and never
            ' changes it.
            Dim Companies As List(Of Common.Business.Company)
            Dim Filter As String

            ' Initialize Row Loop Variables

            Dim Row As Row

            ' Initialize master filter
            Filter = "[CompanyID]<>0 "
            ' CompanyID 0 is excluded on every run. An empty FilterBy adds no clause, but a
            ' Nothing value makes Length throw, which lands in the outer Catch. Example: FilterBy
            ' "[City]=5" gives "[CompanyID]<>0  AND [City]=5 ", with two spaces before AND.
            If FilterBy.Length > 0 Then
                Filter &= " AND " & FilterBy
            End If
            ' This space is added even when FilterBy is empty, and OrderBy is then appended as it
            ' stands with nothing else placed before it. Like FilterBy, OrderBy must not be
            ' Nothing.
            Filter &= " "

            If OrderBy.Length > 0 Then
                Filter &= OrderBy
            End If

            ' Initialize Companies
            Companies = CompanyFacade.GetCompanyListWhere(Filter)

            ' Initialize Progress
            Progress.ProgressIndicator.Minimum = 0
            ' Maximum equals the company count, while the loop sets Value to the zero-based index.
            ' With 3 companies the bar shows 0, 1 and 2, and reaches 3 only in the Finally block.
            ' An empty list leaves Maximum at 0 and the sheet with headers only.
            Progress.ProgressIndicator.Maximum = Companies.Count
            Progress.Show()
            Progress.ShowStatus("Initializing Worksheet(s)...", False)
            Progress.TopLevel = True

            ' Initialize row loop variables
            Row = Nothing


            I = 1

            ' Iterate through each Company
            I = 0
            While I <= Companies.Count - 1
                ' Check if Escape was pressed
                If Progress.IsCancelRequested() = True Then
                    ' Return
                    Return
                End If

                ' Initialize New Empty Row
                Row = New Row(I)
                ' A throw from any cell below, for example ToString on a field that is Nothing,
                ' skips every remaining cell of this company. The Catch swallows it, and the row
                ' is still added to m_Table after End Try, shorter than the header row.
                Try

                    Dim Company As Common.Business.Company
                    Dim LegalNameCell As Cell
                    Dim Address1Cell As Cell
                    Dim Address2Cell As Cell
                    Dim ZipCodeCell As Cell
                    Dim TaxNumberCell As Cell
                    Dim FaxNumberCell As Cell
                    Dim PhoneNumberCell As Cell
                    Dim FirstValidPostingDateCell As Cell
                    Dim EmailCell As Cell
                    Dim DistrictCell As Cell
                    Dim EmployeesSetupCell As Cell
                    Dim FirstDayOfWeekDayCell As Cell
                    Dim LastBackedUpDateTimeCell As Cell
                    Dim LogoCell As Cell
                    Dim NameCell As Cell
                    Dim NumberCell As Cell
                    Dim PositionsSetupCell As Cell
                    Dim PrintZeroLinesCell As Cell
                    Dim RestoredByCell As Cell
                    Dim RestoredDateTimeCell As Cell
                    Dim SharedDirectoryCell As Cell
                    Dim StartDateTimeCell As Cell
                    Dim TemplateDirectoryCell As Cell
                    Dim UseChangeLogCell As Cell
                    Dim WebsiteCell As Cell
                    Dim CompanyIDCell As Cell
                    Dim AccountsSetupCell As Cell
                    Dim AllowRemindersCell As Cell
                    Dim CityCell As Cell
                    Dim CompanySetupCell As Cell
                    Dim CountyCell As Cell
                    Dim CustomersSetupCell As Cell
                    Dim DepartmentsSetupCell As Cell

                    ' Assign Company
                    Company = Companies(I)

                    ' Initialize Cells

                    ' Legal Name
                    LegalNameCell = New Cell
                    LegalNameCell.Value = Company.LegalName.ToString
                    ' Every value in this row, whatever its type, is turned into text with
                    ' ToString and stored as a String cell, so the sheet receives no typed dates,
                    ' numbers or flags.
                    LegalNameCell.CellType = CellTypeEnum.String
                    Row.Cells.Add(LegalNameCell)

                    ' Address1
                    Address1Cell = New Cell
                    Address1Cell.Value = Company.Address1.ToString
                    Address1Cell.CellType = CellTypeEnum.String
                    Row.Cells.Add(Address1Cell)

                    ' Address2
                    Address2Cell = New Cell
                    Address2Cell.Value = Company.Address2.ToString
                    Address2Cell.CellType = CellTypeEnum.String
                    Row.Cells.Add(Address2Cell)

                    ' Zip Code
                    ZipCodeCell = New Cell
                    ZipCodeCell.Value = Company.ZipCode.ToString
                    ZipCodeCell.CellType = CellTypeEnum.String
                    Row.Cells.Add(ZipCodeCell)

                    ' Tax Number
                    TaxNumberCell = New Cell
                    TaxNumberCell.Value = Company.TaxNumber.ToString
                    TaxNumberCell.CellType = CellTypeEnum.String
                    Row.Cells.Add(TaxNumberCell)

                    ' Fax Number
                    FaxNumberCell = New Cell
                    FaxNumberCell.Value = Company.FaxNumber.ToString
                    FaxNumberCell.CellType = CellTypeEnum.String
                    Row.Cells.Add(FaxNumberCell)

                    ' Phone Number
                    PhoneNumberCell = New Cell
                    PhoneNumberCell.Value = Company.PhoneNumber.ToString
                    PhoneNumberCell.CellType = CellTypeEnum.String
                    Row.Cells.Add(PhoneNumberCell)

                    ' First Valid Posting Date
                    FirstValidPostingDateCell = New Cell
                    ' The date is written as its ToString text, so its format follows that call
                    ' rather than any cell formatting.
                    FirstValidPostingDateCell.Value = Company.FirstValidPostingDate.ToString
                    FirstValidPostingDateCell.CellType = CellTypeEnum.String
                    Row.Cells.Add(FirstValidPostingDateCell)

                    ' Email
                    EmailCell = New Cell
                    EmailCell.Value = Company.Email.ToString
                    EmailCell.CellType = CellTypeEnum.String
                    Row.Cells.Add(EmailCell)

                    ' District
                    DistrictCell = New Cell
                    ' District, RestoredBy, City and County are read through their Name. If one of
                    ' these is Nothing, its cell is left empty and the row goes on.
                    DistrictCell.Value = Company.District?.Name.ToString
                    DistrictCell.CellType = CellTypeEnum.String
                    Row.Cells.Add(DistrictCell)

                    ' Employees Setup
                    EmployeesSetupCell = New Cell
                    EmployeesSetupCell.Value = Company.EmployeesSetup.ToString
                    EmployeesSetupCell.CellType = CellTypeEnum.String
                    Row.Cells.Add(EmployeesSetupCell)

                    ' First Day Of Week Day
                    FirstDayOfWeekDayCell = New Cell
                    ' Not read from Company: every row shows this fixed text in the First Day Of
                    ' Week Day column.
                    FirstDayOfWeekDayCell.Value = "Monday (Default)"
                    FirstDayOfWeekDayCell.CellType = CellTypeEnum.String
                    Row.Cells.Add(FirstDayOfWeekDayCell)

                    ' Last Backed Up Date Time
                    LastBackedUpDateTimeCell = New Cell
                    LastBackedUpDateTimeCell.Value = Company.LastBackedUpDateTime.ToString
                    LastBackedUpDateTimeCell.CellType = CellTypeEnum.String
                    Row.Cells.Add(LastBackedUpDateTimeCell)

                    ' Logo
                    LogoCell = New Cell
                    ' Logo also goes through ToString, so the cell holds the text form of the
                    ' value, not an image.
                    LogoCell.Value = Company.Logo.ToString
                    LogoCell.CellType = CellTypeEnum.String
                    Row.Cells.Add(LogoCell)

                    ' Name
                    NameCell = New Cell
                    NameCell.Value = Company.Name.ToString
                    NameCell.CellType = CellTypeEnum.String
                    Row.Cells.Add(NameCell)

                    ' Number
                    NumberCell = New Cell
                    NumberCell.Value = Company.Number.ToString
                    NumberCell.CellType = CellTypeEnum.String
                    Row.Cells.Add(NumberCell)

                    ' Positions Setup
                    PositionsSetupCell = New Cell
                    PositionsSetupCell.Value = Company.PositionsSetup.ToString
                    PositionsSetupCell.CellType = CellTypeEnum.String
                    Row.Cells.Add(PositionsSetupCell)

                    ' Print Zero Lines
                    PrintZeroLinesCell = New Cell
                    PrintZeroLinesCell.Value = Company.PrintZeroLines.ToString
                    PrintZeroLinesCell.CellType = CellTypeEnum.String
                    Row.Cells.Add(PrintZeroLinesCell)

                    ' Restored By
                    RestoredByCell = New Cell
                    RestoredByCell.Value = Company.RestoredBy?.Name.ToString
                    RestoredByCell.CellType = CellTypeEnum.String
                    Row.Cells.Add(RestoredByCell)

                    ' Restored Date Time
                    RestoredDateTimeCell = New Cell
                    RestoredDateTimeCell.Value = Company.RestoredDateTime.ToString
                    RestoredDateTimeCell.CellType = CellTypeEnum.String
                    Row.Cells.Add(RestoredDateTimeCell)

                    ' Shared Directory
                    SharedDirectoryCell = New Cell
                    SharedDirectoryCell.Value = Company.SharedDirectory.ToString
                    SharedDirectoryCell.CellType = CellTypeEnum.String
                    Row.Cells.Add(SharedDirectoryCell)

                    ' Start Date Time
                    StartDateTimeCell = New Cell
                    StartDateTimeCell.Value = Company.StartDateTime.ToString
                    StartDateTimeCell.CellType = CellTypeEnum.String
                    Row.Cells.Add(StartDateTimeCell)

                    ' Template Directory
                    TemplateDirectoryCell = New Cell
                    TemplateDirectoryCell.Value = Company.TemplateDirectory.ToString
                    TemplateDirectoryCell.CellType = CellTypeEnum.String
                    Row.Cells.Add(TemplateDirectoryCell)

                    ' Use Change Log
                    UseChangeLogCell = New Cell
                    UseChangeLogCell.Value = Company.UseChangeLog.ToString
                    UseChangeLogCell.CellType = CellTypeEnum.String
                    Row.Cells.Add(UseChangeLogCell)

                    ' Website
                    WebsiteCell = New Cell
                    WebsiteCell.Value = Company.Website.ToString
                    WebsiteCell.CellType = CellTypeEnum.String
                    Row.Cells.Add(WebsiteCell)

                    ' CompanyID
                    CompanyIDCell = New Cell
                    CompanyIDCell.Value = Company.CompanyID.ToString
                    CompanyIDCell.CellType = CellTypeEnum.String
                    Row.Cells.Add(CompanyIDCell)

                    ' Accounts Setup
                    AccountsSetupCell = New Cell
                    AccountsSetupCell.Value = Company.AccountsSetup.ToString
                    AccountsSetupCell.CellType = CellTypeEnum.String
                    Row.Cells.Add(AccountsSetupCell)

                    ' Allow Reminders
                    AllowRemindersCell = New Cell
                    AllowRemindersCell.Value = Company.AllowReminders.ToString
                    AllowRemindersCell.CellType = CellTypeEnum.String
                    Row.Cells.Add(AllowRemindersCell)

                    ' City
                    CityCell = New Cell
                    CityCell.Value = Company.City?.Name.ToString
                    CityCell.CellType = CellTypeEnum.String
                    Row.Cells.Add(CityCell)

                    ' Company Setup
                    CompanySetupCell = New Cell
                    CompanySetupCell.Value = Company.CompanySetup.ToString
                    CompanySetupCell.CellType = CellTypeEnum.String
                    Row.Cells.Add(CompanySetupCell)

                    ' County
                    CountyCell = New Cell
                    CountyCell.Value = Company.County?.Name.ToString
                    CountyCell.CellType = CellTypeEnum.String
                    Row.Cells.Add(CountyCell)

                    ' Customers Setup
                    CustomersSetupCell = New Cell
                    CustomersSetupCell.Value = Company.CustomersSetup.ToString
                    CustomersSetupCell.CellType = CellTypeEnum.String
                    Row.Cells.Add(CustomersSetupCell)

                    ' Departments Setup
                    DepartmentsSetupCell = New Cell
                    DepartmentsSetupCell.Value = Company.DepartmentsSetup.ToString
                    DepartmentsSetupCell.CellType = CellTypeEnum.String
                    Row.Cells.Add(DepartmentsSetupCell)

                Catch Ex As Exception
                    ' Ignore any errors and continue to the next row

                End Try
                ' Add Row

                Me.m_Table.Rows.Add(Row)

                ' Shows I, which is zero-based, so the first row reports (0) and the last reports
                ' Count - 1. The row has already been added to m_Table above.
                Progress.ShowStatus("Adding rows... (" & I.ToString & ") Row(s) added", False)
                Progress.ProgressIndicator.Value = I
                Progress.Refresh()
                ' Lets pending window messages run between rows, so the form repaints and a cancel
                ' request can register before the next IsCancelRequested check.
                Application.DoEvents()

                I = I + 1
            End While

        Catch Ex As Exception
            ' Reached for failures outside the per-row Try, such as the fetch, a Nothing FilterBy
            ' or OrderBy, or the progress setup. Only the message is shown, and rows added so far
            ' remain in the table.
            Dim Message As New ErrorDialog(Ex.Message)
            Message.ShowDialog()

        Finally
            ' Runs after normal completion, cancel or error alike. Setting Value to Maximum fills
            ' the bar even when the loop stopped early, just before the form is hidden and closed.
            Progress.ShowStatus("Done", False)
            Progress.ProgressIndicator.Value = Progress.ProgressIndicator.Maximum
            Progress.Refresh()
            Progress.Hide()
            Progress.Close()
        End Try
    End Sub

#End Region

End Class
