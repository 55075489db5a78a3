Imports System
Imports System.Windows.Forms

Imports Common
Imports Common.Reports

''' <summary>
''' An XLReport to generate excel reports for Employee
''' </summary>
''' <remarks>This report was generated/modified using Report Studio</remarks>
Public Class EmployeeReport
    Inherits XLReport

    ''' <summary>
    ''' Table of the single "Employee" sheet. InitializeColumns sets it, and because both
    ''' constructors call InitializeColumns, it is always set before InitializeRows adds every data
    ''' row to it.
    ''' </summary>
    Private m_Table As Table    '   The table that would hold the rows of data we would be adding

    ''' <summary>
    ''' Default Contructor
    ''' </summary>
    ''' <remarks>Creates an instance of the EmployeeReport</remarks>
    Public Sub New()
        ' The default constructor calls the base constructor explicitly, so the base report is in
        ' place before Name and the worksheet are set up.
        MyBase.New()
        ' Default report name; InitializeRows also passes it to the ProgressForm constructor as
        ' the form's caption.
        Name = "EmployeeReport"
        ' Each call creates a new Sheet and adds it to Workbook, so it runs exactly once per
        ' instance, from the constructor.
        InitializeColumns()
    End Sub

    ''' <summary>
    ''' A constructor with a Name argument
    ''' </summary>
    ''' <remarks>Creates an instance of the EmployeeReport</remarks>
    Public Sub New(ByVal Name As String)
        ' Me is required because the parameter shadows the Name property; without it only the
        ' parameter would change. The parameterless base constructor is called implicitly before
        ' this line.
        Me.Name = Name
        ' Both constructors build the same column layout; only the report name, and therefore the
        ' progress form caption, differs.
        InitializeColumns()
    End Sub

    ''' <summary>
    ''' Subroutine that creates the columns of the report
    ''' </summary>
    ''' <remarks>Creates the columns of the report based off of Report Studio columns</remarks>
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeColumns()
        ' A fresh sheet holds the report's only table. It is added to the workbook only at the
        ' end, after every column is in place.
        Dim ws As New Sheet

        ' The sheet and table are always named "Employee", whatever report Name the constructors
        ' set.
        ws.Name = "Employee"
        ws.Table.Name = "Employee"
        ' Kept in the field so InitializeRows can add rows without looking the sheet up again in
        ' Workbook.
        m_Table = ws.Table

        ' The variable numbering does not follow column order: col9 is the first column and col1
        ' the last. Position comes from each Index and the add order. InitializeRows reuses the
        ' same variable names, so each cell can be matched to its header by name.
        Dim col9, col8, col7, col6, col5, col4, col45, col44, col43, col42 As Column
        Dim col41, col40, col39, col38, col37, col36, col35, col34, col33, col32, col31, col30 As Column
        Dim col3, col29, col28, col27, col26, col25, col24, col23, col22, col21, col20 As Column
        Dim col2, col19, col18, col17, col16, col15, col14, col13, col12, col11 As Column
        Dim col10, col1 As Column
        
        ' Last Name
        col9 = New Column
        ' Header text shown on the sheet; InitializeRows fills this column from lastname.
        col9.Name = "Last Name"
        ' Index runs from 1 to 45 in the order the columns are added. Cells carry no index and are
        ' added to each row in the same order, so inserting or moving a column means moving the
        ' matching cell block in InitializeRows as well.
        col9.Index = 1
        ' Every column uses the same width of 125.
        col9.Width = 125
        m_Table.Columns.Add(col9)
        
        ' First Name
        col8 = New Column
        col8.Name = "First Name"
        col8.Index = 2
        col8.Width = 125
        m_Table.Columns.Add(col8)
        
        ' Middle Name
        col7 = New Column
        col7.Name = "Middle Name"
        col7.Index = 3
        col7.Width = 125
        m_Table.Columns.Add(col7)
        
        ' Address1
        col6 = New Column
        col6.Name = "Address1"
        col6.Index = 4
        col6.Width = 125
        m_Table.Columns.Add(col6)
        
        ' Address2
        col5 = New Column
        col5.Name = "Address2"
        col5.Index = 5
        col5.Width = 125
        m_Table.Columns.Add(col5)
        
        ' Address3
        col4 = New Column
        col4.Name = "Address3"
        col4.Index = 6
        col4.Width = 125
        m_Table.Columns.Add(col4)
        
        ' Zip Code
        col45 = New Column
        ' Zip Code sits at index 7 even though its variable is col45; the Index and add order set
        ' the position, not the variable suffix.
        col45.Name = "Zip Code"
        col45.Index = 7
        col45.Width = 125
        m_Table.Columns.Add(col45)
        
        ' Tax Number
        col44 = New Column
        col44.Name = "Tax Number"
        col44.Index = 8
        col44.Width = 125
        m_Table.Columns.Add(col44)
        
        ' Office Phone
        col43 = New Column
        col43.Name = "Office Phone"
        col43.Index = 9
        col43.Width = 125
        m_Table.Columns.Add(col43)
        
        ' Home Phone
        col42 = New Column
        col42.Name = "Home Phone"
        col42.Index = 10
        col42.Width = 125
        m_Table.Columns.Add(col42)
        
        ' Fax Phone
        col41 = New Column
        col41.Name = "Fax Phone"
        col41.Index = 11
        col41.Width = 125
        m_Table.Columns.Add(col41)
        
        ' Cell Phone
        col40 = New Column
        col40.Name = "Cell Phone"
        col40.Index = 12
        col40.Width = 125
        m_Table.Columns.Add(col40)
        
        ' Birth Date
        col39 = New Column
        col39.Name = "Birth Date"
        col39.Index = 13
        col39.Width = 125
        m_Table.Columns.Add(col39)
        
        ' Number
        col38 = New Column
        col38.Name = "Number"
        col38.Index = 14
        col38.Width = 125
        m_Table.Columns.Add(col38)
        
        ' Email1
        col37 = New Column
        col37.Name = "Email1"
        col37.Index = 15
        col37.Width = 125
        m_Table.Columns.Add(col37)
        
        ' Comments
        col36 = New Column
        col36.Name = "Comments"
        col36.Index = 16
        col36.Width = 125
        m_Table.Columns.Add(col36)
        
        ' Employee
        col35 = New Column
        ' Headed "Employee" but filled from employeeid in InitializeRows, so it shows the record's
        ' id value.
        col35.Name = "Employee"
        col35.Index = 17
        col35.Width = 125
        m_Table.Columns.Add(col35)
        
        ' Bonus Percent
        col34 = New Column
        col34.Name = "Bonus Percent"
        col34.Index = 18
        col34.Width = 125
        m_Table.Columns.Add(col34)
        
        ' City
        col33 = New Column
        col33.Name = "City"
        col33.Index = 19
        col33.Width = 125
        m_Table.Columns.Add(col33)
        
        ' Code
        col32 = New Column
        col32.Name = "Code"
        col32.Index = 20
        col32.Width = 125
        m_Table.Columns.Add(col32)
        
        ' Degrees
        col31 = New Column
        col31.Name = "Degrees"
        col31.Index = 21
        col31.Width = 125
        m_Table.Columns.Add(col31)
        
        ' Department
        col30 = New Column
        col30.Name = "Department"
        col30.Index = 22
        col30.Width = 125
        m_Table.Columns.Add(col30)
        
        ' District
        col3 = New Column
        col3.Name = "District"
        col3.Index = 23
        col3.Width = 125
        m_Table.Columns.Add(col3)
        
        ' Email2
        col29 = New Column
        col29.Name = "Email2"
        col29.Index = 24
        col29.Width = 125
        m_Table.Columns.Add(col29)
        
        ' Exemptions
        col28 = New Column
        col28.Name = "Exemptions"
        col28.Index = 25
        col28.Width = 125
        m_Table.Columns.Add(col28)
        
        ' Gender Type
        col27 = New Column
        col27.Name = "Gender Type"
        col27.Index = 26
        col27.Width = 125
        m_Table.Columns.Add(col27)
        
        ' Hire Date
        col26 = New Column
        col26.Name = "Hire Date"
        col26.Index = 27
        col26.Width = 125
        m_Table.Columns.Add(col26)
        
        ' Is Hourly
        col25 = New Column
        col25.Name = "Is Hourly"
        col25.Index = 28
        col25.Width = 125
        m_Table.Columns.Add(col25)
        
        ' Is Rehirable
        col24 = New Column
        col24.Name = "Is Rehirable"
        col24.Index = 29
        col24.Width = 125
        m_Table.Columns.Add(col24)
        
        ' Laborer
        col23 = New Column
        col23.Name = "Laborer"
        col23.Index = 30
        col23.Width = 125
        m_Table.Columns.Add(col23)
        
        ' Languages
        col22 = New Column
        col22.Name = "Languages"
        col22.Index = 31
        col22.Width = 125
        m_Table.Columns.Add(col22)
        
        ' Location
        col21 = New Column
        col21.Name = "Location"
        col21.Index = 32
        col21.Width = 125
        m_Table.Columns.Add(col21)
        
        ' Mobility Type
        col20 = New Column
        col20.Name = "Mobility Type"
        col20.Index = 33
        col20.Width = 125
        m_Table.Columns.Add(col20)
        
        ' Name
        col2 = New Column
        ' The "Name" column is filled from the employee's name property, separately from the Last,
        ' First and Middle Name columns at indexes 1 to 3.
        col2.Name = "Name"
        col2.Index = 34
        col2.Width = 125
        m_Table.Columns.Add(col2)
        
        ' Plan
        col19 = New Column
        col19.Name = "Plan"
        col19.Index = 35
        col19.Width = 125
        m_Table.Columns.Add(col19)
        
        ' Position Date
        col18 = New Column
        col18.Name = "Position Date"
        col18.Index = 36
        col18.Width = 125
        m_Table.Columns.Add(col18)
        
        ' Position
        col17 = New Column
        col17.Name = "Position"
        col17.Index = 37
        col17.Width = 125
        m_Table.Columns.Add(col17)
        
        ' Reference
        col16 = New Column
        col16.Name = "Reference"
        col16.Index = 38
        col16.Width = 125
        m_Table.Columns.Add(col16)
        
        ' Review Date
        col15 = New Column
        col15.Name = "Review Date"
        col15.Index = 39
        col15.Width = 125
        m_Table.Columns.Add(col15)
        
        ' Salary
        col14 = New Column
        col14.Name = "Salary"
        col14.Index = 40
        col14.Width = 125
        m_Table.Columns.Add(col14)
        
        ' Separation Date
        col13 = New Column
        col13.Name = "Separation Date"
        col13.Index = 41
        col13.Width = 125
        m_Table.Columns.Add(col13)
        
        ' Status
        col12 = New Column
        col12.Name = "Status"
        col12.Index = 42
        col12.Width = 125
        m_Table.Columns.Add(col12)
        
        ' Supervisor Employee
        col11 = New Column
        ' Filled from supervisor?.Name, so the cell is empty when no supervisor is set.
        col11.Name = "Supervisor Employee"
        col11.Index = 43
        col11.Width = 125
        m_Table.Columns.Add(col11)
        
        ' Veteran Type
        col10 = New Column
        col10.Name = "Veteran Type"
        col10.Index = 44
        col10.Width = 125
        m_Table.Columns.Add(col10)
        
        ' W4 Status
        col1 = New Column
        ' Last column, at index 45; the W4 cell is likewise the last one added to each row.
        col1.Name = "W4 Status"
        col1.Index = 45
        col1.Width = 125
        m_Table.Columns.Add(col1)
        
        ' Because the sheet is registered only after all 45 columns are added, the workbook never
        ' holds it with a partial header set.
        Workbook.Worksheets.Add(ws)
    End Sub

    ''' <summary>
    ''' Subroutine that is reposible to getting the data rows as designated in 
    ''' FilterBy and OrderBy.
    ''' </summary>
    ''' <remarks>Creates the rows and adds it to the table</remarks>
    Protected Overloads Overrides Sub InitializeRows()
        ' The progress form is created before the Try, so the Finally block can hide and close it
        ' however the method exits.
        Dim frm As New ProgressForm(Name)
        Try
            ' Data access goes through this facade; GetEmployeeListWhere below is its only use.
            Dim oDBFacade As New Database.EmployeeFacade
            Dim nCount As Integer

            Dim lstData As List(Of Common.Business.Employee)
            Dim oRow As Row
            Dim strWhere As String

            ' The base condition, which excludes EmployeeID 0, is always present, so FilterBy can
            ' be joined with AND unconditionally. For example, FilterBy "[Salary]>1000" with
            ' OrderBy "ORDER BY [LastName]" gives "[EmployeeID]<>0  AND [Salary]>1000 ORDER BY
            ' [LastName]". With both empty the result is "[EmployeeID]<>0  ".
            strWhere = "[EmployeeID]<>0 "
            ' FilterBy and OrderBy are read through Length, so both must be strings, empty rather
            ' than Nothing when unused. FilterBy is inserted as raw condition text.
            If (FilterBy.Length > 0) Then
                strWhere = strWhere & " AND " & FilterBy
            End If
            ' This separating space keeps OrderBy from running into the last token of the
            ' condition.
            strWhere = strWhere & " "
            ' OrderBy is appended verbatim and no keyword is added here, so it must carry its own
            ' clause text.
            If OrderBy.Length > 0 Then
                strWhere = strWhere & OrderBy
            End If

            ' All matching employees are loaded into memory before any row is built; the list's
            ' Count sets the progress range.
            lstData = oDBFacade.GetEmployeeListWhere(strWhere)

            frm.ProgressIndicator.Minimum = 0
            ' With N employees the bar runs from 0 to N; the loop sets values 0 to N-1 and the
            ' Finally block sets N. An empty list gives a range of 0 to 0, the loop body never
            ' runs, and the sheet keeps only its headers.
            frm.ProgressIndicator.Maximum = lstData.Count
            ' The form is shown non-modally, so this method keeps running and updates it row by
            ' row.
            frm.Show()
            frm.ShowStatus("Initializing Worksheet(s)...", False)
            frm.TopLevel = True

            oRow = Nothing
            nCount = 1

            ' The loop index doubles as the zero-based row number passed to Row and the count
            ' shown in the status text.
            For nCount = 0 To lstData.Count - 1
                ' Cancelling returns at once; the Finally block still closes the form, and the
                ' rows added so far stay in m_Table.
                If frm.IsCancelRequested() Then
                    Return
                End If

                ' One new Row per employee, numbered from 0, so the first data row gets 0.
                oRow = New Row(nCount)

                ' Failures while reading one employee are caught here. The row is still added
                ' below with only the cells built before the failure, and the loop moves on to the
                ' next employee.
                Try
                    Dim oEmployee As Common.Business.Employee = lstData.Item(nCount)

                    'LastName
                    Dim col9 As New Cell
                    ' Plain properties are converted with ToString directly. If one is Nothing,
                    ' the call throws and the inner Catch ends this row's cells at that point.
                    col9.Value = oEmployee.lastname.ToString
                    col9.CellType = CellTypeEnum.String
                    oRow.Cells.Add(col9)
                    
                    'FirstName
                    Dim col8 As New Cell
                    col8.Value = oEmployee.firstname.ToString
                    col8.CellType = CellTypeEnum.String
                    oRow.Cells.Add(col8)
                    
                    'MiddleName
                    Dim col7 As New Cell
                    col7.Value = oEmployee.middlename.ToString
                    col7.CellType = CellTypeEnum.String
                    oRow.Cells.Add(col7)
                    
                    'Address1
                    Dim col6 As New Cell
                    col6.Value = oEmployee.address1.ToString
                    col6.CellType = CellTypeEnum.String
                    oRow.Cells.Add(col6)
                    
                    'Address2
                    Dim col5 As New Cell
                    col5.Value = oEmployee.address2.ToString
                    col5.CellType = CellTypeEnum.String
                    oRow.Cells.Add(col5)
                    
                    'Address3
                    Dim col4 As New Cell
                    col4.Value = oEmployee.address3.ToString
                    col4.CellType = CellTypeEnum.String
                    oRow.Cells.Add(col4)
                    
                    'ZipCode
                    Dim col45 As New Cell
                    col45.Value = oEmployee.zipcode.ToString
                    col45.CellType = CellTypeEnum.String
                    oRow.Cells.Add(col45)
                    
                    'TaxNumber
                    Dim col44 As New Cell
                    col44.Value = oEmployee.taxnumber.ToString
                    col44.CellType = CellTypeEnum.String
                    oRow.Cells.Add(col44)
                    
                    'OfficePhone
                    Dim col43 As New Cell
                    col43.Value = oEmployee.officephone.ToString
                    col43.CellType = CellTypeEnum.String
                    oRow.Cells.Add(col43)
                    
                    'HomePhone
                    Dim col42 As New Cell
                    col42.Value = oEmployee.homephone.ToString
                    col42.CellType = CellTypeEnum.String
                    oRow.Cells.Add(col42)
                    
                    'FaxPhone
                    Dim col41 As New Cell
                    col41.Value = oEmployee.faxphone.ToString
                    col41.CellType = CellTypeEnum.String
                    oRow.Cells.Add(col41)
                    
                    'CellPhone
                    Dim col40 As New Cell
                    col40.Value = oEmployee.cellphone.ToString
                    col40.CellType = CellTypeEnum.String
                    oRow.Cells.Add(col40)
                    
                    'BirthDate
                    Dim col39 As New Cell
                    ' Dates and numbers are stored as whatever text ToString produces, since every
                    ' cell is typed CellTypeEnum.String.
                    col39.Value = oEmployee.birthdate.ToString
                    col39.CellType = CellTypeEnum.String
                    oRow.Cells.Add(col39)
                    
                    'Number
                    Dim col38 As New Cell
                    col38.Value = oEmployee.number.ToString
                    col38.CellType = CellTypeEnum.String
                    oRow.Cells.Add(col38)
                    
                    'Email1
                    Dim col37 As New Cell
                    col37.Value = oEmployee.email1.ToString
                    col37.CellType = CellTypeEnum.String
                    oRow.Cells.Add(col37)
                    
                    'Comments
                    Dim col36 As New Cell
                    col36.Value = oEmployee.comments.ToString
                    col36.CellType = CellTypeEnum.String
                    oRow.Cells.Add(col36)
                    
                    'EmployeeID
                    Dim col35 As New Cell
                    ' The id value that fills the column headed "Employee".
                    col35.Value = oEmployee.employeeid.ToString
                    col35.CellType = CellTypeEnum.String
                    oRow.Cells.Add(col35)
                    
                    'BonusPercent
                    Dim col34 As New Cell
                    col34.Value = oEmployee.bonuspercent.ToString
                    col34.CellType = CellTypeEnum.String
                    oRow.Cells.Add(col34)
                    
                    'City
                    Dim col33 As New Cell
                    ' For lookup properties, ?. makes the whole chain yield Nothing when city is
                    ' Nothing, so the cell value is Nothing and the row does not fail. A city
                    ' whose Name is Nothing still throws at ToString.
                    col33.Value = oEmployee.city?.Name.ToString
                    col33.CellType = CellTypeEnum.String
                    oRow.Cells.Add(col33)
                    
                    'Code
                    Dim col32 As New Cell
                    col32.Value = oEmployee.code?.Name.ToString
                    col32.CellType = CellTypeEnum.String
                    oRow.Cells.Add(col32)
                    
                    'Degrees
                    Dim col31 As New Cell
                    ' degrees is not read through ?., so it goes through ToString directly, like
                    ' the plain values.
                    col31.Value = oEmployee.degrees.ToString
                    col31.CellType = CellTypeEnum.String
                    oRow.Cells.Add(col31)
                    
                    'Department
                    Dim col30 As New Cell
                    col30.Value = oEmployee.department?.Name.ToString
                    col30.CellType = CellTypeEnum.String
                    oRow.Cells.Add(col30)
                    
                    'District
                    Dim col3 As New Cell
                    col3.Value = oEmployee.district?.Name.ToString
                    col3.CellType = CellTypeEnum.String
                    oRow.Cells.Add(col3)
                    
                    'Email2
                    Dim col29 As New Cell
                    col29.Value = oEmployee.email2.ToString
                    col29.CellType = CellTypeEnum.String
                    oRow.Cells.Add(col29)
                    
                    'Exemptions
                    Dim col28 As New Cell
                    col28.Value = oEmployee.exemptions.ToString
                    col28.CellType = CellTypeEnum.String
                    oRow.Cells.Add(col28)
                    
                    'GenderType
                    Dim col27 As New Cell
                    col27.Value = oEmployee.gendertype?.Name.ToString
                    col27.CellType = CellTypeEnum.String
                    oRow.Cells.Add(col27)
                    
                    'HireDate
                    Dim col26 As New Cell
                    col26.Value = oEmployee.hiredate.ToString
                    col26.CellType = CellTypeEnum.String
                    oRow.Cells.Add(col26)
                    
                    'IsHourly
                    Dim col25 As New Cell
                    col25.Value = oEmployee.ishourly.ToString
                    col25.CellType = CellTypeEnum.String
                    oRow.Cells.Add(col25)
                    
                    'IsRehirable
                    Dim col24 As New Cell
                    col24.Value = oEmployee.isrehirable.ToString
                    col24.CellType = CellTypeEnum.String
                    oRow.Cells.Add(col24)
                    
                    'Laborer
                    Dim col23 As New Cell
                    col23.Value = oEmployee.laborer?.Name.ToString
                    col23.CellType = CellTypeEnum.String
                    oRow.Cells.Add(col23)
                    
                    'Languages
                    Dim col22 As New Cell
                    col22.Value = oEmployee.languages.ToString
                    col22.CellType = CellTypeEnum.String
                    oRow.Cells.Add(col22)
                    
                    'Location
                    Dim col21 As New Cell
                    col21.Value = oEmployee.location?.Name.ToString
                    col21.CellType = CellTypeEnum.String
                    oRow.Cells.Add(col21)
                    
                    'MobilityType
                    Dim col20 As New Cell
                    col20.Value = oEmployee.mobilitytype?.Name.ToString
                    col20.CellType = CellTypeEnum.String
                    oRow.Cells.Add(col20)
                    
                    'Name
                    Dim col2 As New Cell
                    col2.Value = oEmployee.name.ToString
                    col2.CellType = CellTypeEnum.String
                    oRow.Cells.Add(col2)
                    
                    'Plan
                    Dim col19 As New Cell
                    col19.Value = oEmployee.plan?.Name.ToString
                    col19.CellType = CellTypeEnum.String
                    oRow.Cells.Add(col19)
                    
                    'PositionDate
                    Dim col18 As New Cell
                    col18.Value = oEmployee.positiondate.ToString
                    col18.CellType = CellTypeEnum.String
                    oRow.Cells.Add(col18)
                    
                    'Position
                    Dim col17 As New Cell
                    col17.Value = oEmployee.position?.Name.ToString
                    col17.CellType = CellTypeEnum.String
                    oRow.Cells.Add(col17)
                    
                    'Reference
                    Dim col16 As New Cell
                    col16.Value = oEmployee.reference?.Name.ToString
                    col16.CellType = CellTypeEnum.String
                    oRow.Cells.Add(col16)
                    
                    'ReviewDate
                    Dim col15 As New Cell
                    col15.Value = oEmployee.reviewdate.ToString
                    col15.CellType = CellTypeEnum.String
                    oRow.Cells.Add(col15)
                    
                    'Salary
                    Dim col14 As New Cell
                    col14.Value = oEmployee.salary.ToString
                    col14.CellType = CellTypeEnum.String
                    oRow.Cells.Add(col14)
                    
                    'SeparationDate
                    Dim col13 As New Cell
                    col13.Value = oEmployee.separationdate.ToString
                    col13.CellType = CellTypeEnum.String
                    oRow.Cells.Add(col13)
                    
                    'Status
                    Dim col12 As New Cell
                    col12.Value = oEmployee.status?.Name.ToString
                    col12.CellType = CellTypeEnum.String
                    oRow.Cells.Add(col12)
                    
                    'Supervisor
                    Dim col11 As New Cell
                    col11.Value = oEmployee.supervisor?.Name.ToString
                    col11.CellType = CellTypeEnum.String
                    oRow.Cells.Add(col11)
                    
                    'VeteranType
                    Dim col10 As New Cell
                    col10.Value = oEmployee.veterantype?.Name.ToString
                    col10.CellType = CellTypeEnum.String
                    oRow.Cells.Add(col10)
                    
                    'W4
                    Dim col1 As New Cell
                    ' Last cell of the row, matching the W4 Status column at index 45.
                    col1.Value = oEmployee.w4?.Name.ToString
                    col1.CellType = CellTypeEnum.String
                    oRow.Cells.Add(col1)
                    
                Catch ex As Exception

                End Try

                ' This sits after the inner Try, so a row goes into the table even when building
                ' its cells failed part way.
                m_Table.Rows.Add(oRow)
                ' The count shown is the zero-based loop index, so after the first employee the
                ' text reads "(0) Row(s) added".
                frm.ShowStatus("Adding rows... (" & nCount.ToString & ") Row(s) added", False)
                frm.ProgressIndicator.Value = nCount
                frm.Refresh()
                ' The loop runs on the same thread as the progress form. This call lets the form
                ' repaint and handle pending input, such as a cancel click, between rows; without
                ' it the form could not respond until the loop ended.
                Application.DoEvents()
            Next
        Catch ex As Exception
            ' A failure outside a single row, such as in the query, is shown in a modal dialog
            ' with the exception message and is not rethrown. The sheet keeps any rows already
            ' added.
            Dim oFrm As New ErrorDialog(ex.Message)
            oFrm.ShowDialog()
        Finally
            ' This block runs after normal completion, cancellation or an error: it reports Done,
            ' fills the bar, then hides and closes the form.
            frm.ShowStatus("Done", False)
            ' The bar is forced to full because the loop stops one short of Maximum, and a cancel
            ' stops it earlier.
            frm.ProgressIndicator.Value = frm.ProgressIndicator.Maximum
            frm.Refresh()
            frm.Hide()
            frm.Close()
        End Try
    End Sub
End Class
