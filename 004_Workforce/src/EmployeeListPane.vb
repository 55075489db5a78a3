' Lists employees in a grid and lets the user add, open, delete, select and print them, filtered
' by whichever lookup record was last passed in. Load calls PaneOpen, which queues DoRefresh;
' Refresh builds a WHERE text from pCriteria, asks EmployeeFacade for the matching table sorted by
' last name and binds it to EmployeeList. Databind and Reload replace pCriteria and reload through
' FormatCriteria. Menu clicks and double-clicks route to CreateNew, Open and Delete, which each
' end with Refresh so the grid shows the saved state. The selection fields written by Databind are
' read again by CreateNew to preset the new employee's IDs.
Imports Framework
Imports Framework.Gui
Imports Common
Imports Common.Business
Imports Common.Globals
Imports Common.Reports
Imports Database

Friend NotInheritable Class EmployeeListPane
    Inherits Framework.Gui.BaseListPane

#Region "Variables"
    ' when open, keep track of which index was open in case new list was found
    Private pOpenRowIndex As Integer = 0

    ' code settings
    Private pCitySelection As Common.Business.City
    ''' <summary>
    ''' These fields, with pCitySelection above, are set only by Databind and never cleared, so
    ''' after binding a Department and then a Plan both remain set. CreateNew then presets both IDs
    ''' while the criteria filters only on the Plan.
    ''' </summary>
    Private pCodeSelection As Common.Business.Code
    Private pDepartmentSelection As Common.Business.Department
    Private pDistrictSelection As Common.Business.District
    Private pGenderTypeSelection As Common.Business.GenderType
    Private pLaborerSelection As Common.Business.Laborer
    Private pLocationSelection As Common.Business.Location
    Private pMobilityTypeSelection As Common.Business.MobilityType
    Private pPlanSelection As Common.Business.Plan
    Private pPositionSelection As Common.Business.Position
    Private pReferenceSelection As Common.Business.Reference
    Private pStatusSelection As Common.Business.Status
    Private pVeteranTypeSelection As Common.Business.VeteranType

    'code settings
    Private pCriteria As String = String.Empty
#End Region

#Region "Construct"

    ''' <summary>
    ''' Load is hooked here rather than overridden, so the first PaneOpen runs only once the control
    ''' is loaded.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        Me.InitializeComponent()
        AddHandler Me.Load, AddressOf EmployeeListPane_Load
    End Sub

    Private Sub EmployeeListPane_Load(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.PaneOpen()
    End Sub

#End Region

    ''' <summary>
    ''' BeginInvoke queues the load until this method has returned, and the wait cursor is reset
    ''' once the list is actually filled. Handlers are added on every call and Load already calls
    ''' this once, so each further call makes every menu click and double-click run once more.
    ''' </summary>
    Public Sub PaneOpen()
        ' set busy
        Me.Cursor = Cursors.WaitCursor

        ' call in BeginInvoke as OutLook bar slows down UI
        Me.BeginInvoke(New RefreshCallback(AddressOf DoRefresh))

        ' create event handlers
        Me.AttachHandlers()
    End Sub

    ''' <summary>
    ''' Serves both the queued call from PaneOpen and the direct call from FormatCriteria, and puts
    ''' back the default cursor that PaneOpen set to busy.
    ''' </summary>
    Private Sub DoRefresh()
        Me.Refresh()
        ' set not busy
        Me.Cursor = Cursors.Default
    End Sub

#Region "Framework.Gui.BaseListPane Implementation"

    ''' <summary>
    ''' Each branch stores the typed selection and replaces pCriteria with a single "column = ID"
    ''' test. An object of none of these types leaves pCriteria unchanged, so the list simply
    ''' reloads with the previous filter. For example, a City whose CityID is 7 gives the employee
    ''' CityID column, " = 7".
    ''' </summary>
    Public Overrides Sub Databind(ByVal Selection As Object)
        If TypeOf Selection Is Common.Business.City Then
            Me.pCitySelection = CType(Selection, Common.Business.City)
            Me.pCriteria = Database.Columns.Employee.CityID & " = " & Me.pCitySelection.CityID.ToString
        End If
        If TypeOf Selection Is Common.Business.Code Then
            Me.pCodeSelection = CType(Selection, Common.Business.Code)
            Me.pCriteria = Database.Columns.Employee.CodeID & " = " & Me.pCodeSelection.CodeID.ToString
        End If
        If TypeOf Selection Is Common.Business.Department Then
            Me.pDepartmentSelection = CType(Selection, Common.Business.Department)
            Me.pCriteria = Database.Columns.Employee.DepartmentID & " = " & Me.pDepartmentSelection.DepartmentID.ToString
        End If
        If TypeOf Selection Is Common.Business.District Then
            Me.pDistrictSelection = CType(Selection, Common.Business.District)
            Me.pCriteria = Database.Columns.Employee.DistrictID & " = " & Me.pDistrictSelection.DistrictID.ToString
        End If
        If TypeOf Selection Is Common.Business.GenderType Then
            Me.pGenderTypeSelection = CType(Selection, Common.Business.GenderType)
            Me.pCriteria = Database.Columns.Employee.GenderTypeID & " = " & Me.pGenderTypeSelection.GenderTypeID.ToString
        End If
        If TypeOf Selection Is Common.Business.Laborer Then
            Me.pLaborerSelection = CType(Selection, Common.Business.Laborer)
            Me.pCriteria = Database.Columns.Employee.LaborerID & " = " & Me.pLaborerSelection.LaborerID.ToString
        End If
        If TypeOf Selection Is Common.Business.Location Then
            Me.pLocationSelection = CType(Selection, Common.Business.Location)
            Me.pCriteria = Database.Columns.Employee.LocationID & " = " & Me.pLocationSelection.LocationID.ToString
        End If
        If TypeOf Selection Is Common.Business.MobilityType Then
            Me.pMobilityTypeSelection = CType(Selection, Common.Business.MobilityType)
            Me.pCriteria = Database.Columns.Employee.MobilityTypeID & " = " & Me.pMobilityTypeSelection.MobilityTypeID.ToString
        End If
        If TypeOf Selection Is Common.Business.Plan Then
            Me.pPlanSelection = CType(Selection, Common.Business.Plan)
            Me.pCriteria = Database.Columns.Employee.PlanID & " = " & Me.pPlanSelection.PlanID.ToString
        End If
        If TypeOf Selection Is Common.Business.Position Then
            Me.pPositionSelection = CType(Selection, Common.Business.Position)
            Me.pCriteria = Database.Columns.Employee.PositionID & " = " & Me.pPositionSelection.PositionID.ToString
        End If
        If TypeOf Selection Is Common.Business.Reference Then
            Me.pReferenceSelection = CType(Selection, Common.Business.Reference)
            Me.pCriteria = Database.Columns.Employee.ReferenceID & " = " & Me.pReferenceSelection.ReferenceID.ToString
        End If
        If TypeOf Selection Is Common.Business.Status Then
            Me.pStatusSelection = CType(Selection, Common.Business.Status)
            Me.pCriteria = Database.Columns.Employee.StatusID & " = " & Me.pStatusSelection.StatusID.ToString
        End If
        If TypeOf Selection Is Common.Business.VeteranType Then
            pVeteranTypeSelection = CType(Selection, Common.Business.VeteranType)
            Me.pCriteria = Database.Columns.Employee.VeteranTypeID & " = " & pVeteranTypeSelection.VeteranTypeID.ToString
        End If

        Me.FormatCriteria()
    End Sub

    ''' <summary>
    ''' Prefixing an empty string leaves the text as it is; the call that matters is DoRefresh,
    ''' which reloads the grid and resets the cursor.
    ''' </summary>
    Private Sub FormatCriteria()
        Me.pCriteria = "" & Me.pCriteria
        Me.DoRefresh()
    End Sub

    ''' <summary>
    ''' Criteria replaces the whole filter rather than adding to it, and Refresh appends the ORDER
    ''' BY afterwards, so callers pass only the WHERE part. An empty string falls back to the
    ''' LaborerID default in Refresh.
    ''' </summary>
    Public Overrides Sub Reload(ByVal Criteria As String)
        ' keep the current sort order, just add the criteria
        Me.pCriteria = Criteria
        Me.FormatCriteria()
    End Sub

    Public Overrides Sub Check()
        ' sets all items as checked (checked list box item)
    End Sub

    Public Overrides Sub UnCheck()
        ' sets all items as unchecked (checked list box item)
    End Sub

    ''' <summary>
    ''' Runs on the UI thread and shows any query or bind failure in a message box instead of
    ''' passing it on.
    ''' </summary>
    Public Overrides Sub Refresh()
        Try
            ' Without criteria, only employees with a LaborerID are listed. With an empty
            ' pCriteria the final text is "LaborerID IS NOT NULL ORDER BY " followed by the
            ' last-name column.
            Dim c As String = "LaborerID IS NOT NULL"
            If Me.pCriteria.Length > 0 Then
                c = Me.pCriteria
            End If
            c = c & " ORDER BY " & Database.Columns.Employee.LastName

            Dim f As New Database.EmployeeFacade
            Dim table As Schema.EmployeeTable = f.GetEmployeeTableWhere(c)

            ' The grid's rows carry Schema.EmployeeRow objects in their Tag, which Delete and Open
            ' cast back to read EmployeeID.
            Me.EmployeeList.DataBind(table)

        Catch ex As Exception
            MessageBox.Show(ex.Message)

        End Try
    End Sub

    ''' <summary>
    ''' Every handler added here stacks on top of any added before; see PaneOpen.
    ''' </summary>
    Private Sub AttachHandlers()
        AddHandler Me.EmployeeList.SelectionChanged, AddressOf EmployeeList_SelectionChanged
        AddHandler Me.EmployeeList.DoubleClick, AddressOf OnOpenClick

        ' attach event handlers to the menu items
        AddHandler Me.cmiNew.Click, AddressOf Me.OnNewClick
        AddHandler Me.cmiOpen.Click, AddressOf Me.OnOpenClick
        AddHandler Me.cmiDelete.Click, AddressOf Me.OnDeleteClick
        AddHandler Me.cmiSelectAll.Click, AddressOf Me.OnSelectAllClick
        AddHandler Me.cmiPrint.Click, AddressOf Me.OnPrintClick
    End Sub

    Private Sub EmployeeList_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub OnNewClick(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.CreateNew()
    End Sub

    Private Sub OnDeleteClick(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.Delete()
    End Sub

    ''' <summary>
    ''' Each selected row is deleted by its EmployeeID in turn. A failing row shows its message and
    ''' the loop goes on with the next one, and the grid is reloaded once at the end.
    ''' </summary>
    Public Overrides Sub Delete()
        Try
            If Me.EmployeeList.SelectedRows.Count <= 0 Then
                Exit Sub
            End If

            Dim f As New Database.EmployeeFacade
            Dim i As Integer
            Dim da As DataGridViewRow = Nothing
            ' The grid is not reloaded until the loop ends, so SelectedRows keeps the same count
            ' and order for the whole loop.
            For i = 0 To Me.EmployeeList.SelectedRows.Count - 1
                Try
                    da = Me.EmployeeList.SelectedRows(i)
                    Dim d As Schema.EmployeeRow = Me.EmployeeList.SelectedRows(i).Tag
                    f.DeleteEmployee(d.EmployeeID)
                Catch ex As Exception
                    MessageBox.Show(ex.Message)

                End Try
            Next

            Me.Refresh()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub OnSelectAllClick(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.SelectAll()
    End Sub

    Public Overrides Sub SelectAll()
        Me.EmployeeList.SelectAll()
    End Sub

    Private Sub OnPrintClick(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            ' Printing only starts when at least one row is selected; any exception from Print is
            ' dropped here.
            If Me.EmployeeList.SelectedRows.Count <= 0 Then
                Exit Sub
            End If

            Me.Print()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub OnOpenClick(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.Open()
    End Sub

    ''' <summary>
    ''' Copies every stored selection ID onto a blank Employee, so a record added while filtered by
    ''' a department starts with that DepartmentID. A Department with ID 4 yields emp.DepartmentID =
    ''' 4, and unset selections leave that property at the Employee default.
    ''' </summary>
    Public Overrides Sub CreateNew()
        Try
            Dim emp As New Common.Business.Employee
            If Me.pCitySelection IsNot Nothing Then
                emp.CityID = Me.pCitySelection.CityID
            End If
            If Me.pCodeSelection IsNot Nothing Then
                emp.CodeID = Me.pCodeSelection.CodeID
            End If
            If Me.pDepartmentSelection IsNot Nothing Then
                emp.DepartmentID = Me.pDepartmentSelection.DepartmentID
            End If
            If Me.pDistrictSelection IsNot Nothing Then
                emp.DistrictID = Me.pDistrictSelection.DistrictID
            End If
            If Me.pGenderTypeSelection IsNot Nothing Then
                emp.GenderTypeID = Me.pGenderTypeSelection.GenderTypeID
            End If
            If Me.pLaborerSelection IsNot Nothing Then
                emp.LaborerID = Me.pLaborerSelection.LaborerID
            End If
            If Me.pLocationSelection IsNot Nothing Then
                emp.LocationID = Me.pLocationSelection.LocationID
            End If
            If Me.pMobilityTypeSelection IsNot Nothing Then
                emp.MobilityTypeID = Me.pMobilityTypeSelection.MobilityTypeID
            End If
            If Me.pPlanSelection IsNot Nothing Then
                emp.PlanID = Me.pPlanSelection.PlanID
            End If
            If Me.pPositionSelection IsNot Nothing Then
                emp.PositionID = Me.pPositionSelection.PositionID
            End If
            If Me.pReferenceSelection IsNot Nothing Then
                emp.ReferenceID = Me.pReferenceSelection.ReferenceID
            End If
            If Me.pStatusSelection IsNot Nothing Then
                emp.StatusID = Me.pStatusSelection.StatusID
            End If
            If pVeteranTypeSelection IsNot Nothing Then
                emp.VeteranTypeID = pVeteranTypeSelection.VeteranTypeID
            End If

            Dim l As New EmployeeForm(emp)
            ' ShowDialog blocks until the form closes, so the Refresh below always sees whatever
            ' the form saved.
            l.ShowDialog()
            l.Dispose()

            Me.Refresh()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Only the first selected row is opened. After the modal form closes, the grid is reloaded and
    ''' the same employee is found again by ID.
    ''' </summary>
    Public Overrides Sub Open()
        ' set busy
        Me.Cursor = Cursors.WaitCursor

        Dim openEmp As EmployeeForm
        Dim row As Schema.EmployeeRow
        Try
            If Me.EmployeeList.SelectedRows.Count <= 0 Then
                ' The cursor is reset before the early exit because the final reset below is
                ' skipped by Exit Sub.
                Me.Cursor = Cursors.Default
                Exit Sub
            End If

            ' The row is re-selected by employee ID, so an edit that moves the record in the
            ' last-name order keeps it selected; the position is the fallback.
            Me.pOpenRowIndex = Me.EmployeeList.SelectedRows(0).Index
            row = Me.EmployeeList.SelectedRows(0).Tag
            openEmp = New EmployeeForm(New Common.Business.Employee(row))
            openEmp.ShowDialog()
            openEmp.Dispose()

            ' re-select that one
            Me.Refresh()
            ' Leaves pOpenRowIndex at the old position when the ID is no longer in the list. If
            ' the reloaded list is then shorter than that position, or empty, the Rows indexer
            ' throws, the catch ends the method, and only the cursor reset runs.
            For Each objRow As DataGridViewRow In Me.EmployeeList.Rows
                If CType(objRow.Tag, Schema.EmployeeRow).EmployeeID = row.EmployeeID Then Me.pOpenRowIndex = objRow.Index
            Next

            With Me.EmployeeList
                ' Row 0 is cleared first so that only the reopened row ends up selected; setting
                ' CurrentCell also moves the grid's focus onto that row.
                .Rows(0).Selected = False
                .Rows(Me.pOpenRowIndex).Selected = True
                .CurrentCell = .Rows(Me.pOpenRowIndex).Cells(0)
            End With

        Catch ex As Exception
        End Try

        Me.Cursor = Cursors.Default
    End Sub

    Public Overrides Sub Print()
        Try
            Me.EmployeeList.Print()
        Catch ex As Exception
            MessageBox.Show(ex.Message)

        End Try
    End Sub

#End Region

    ''' <summary>
    ''' Signature with no arguments, matching DoRefresh, so BeginInvoke in PaneOpen can queue it
    ''' without parameters.
    ''' </summary>
    Public Delegate Sub RefreshCallback()

End Class
