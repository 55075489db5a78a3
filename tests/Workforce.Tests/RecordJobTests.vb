Imports Common.Business
Imports Workforce

' The record jobs as a user does them: a list pane shows the rows, opens a record in its
' form, saves a new one and an edit, deletes, and the views' child lists follow their record.
Public Class RecordJobTests
    Implements IDisposable

    ''' <summary>
    ''' Binding flags for non-public instance members. Invoke, ClickItem, Picking and the
    ''' DestroyHandle calls use them through reflection to reach members the controls do not expose
    ''' publicly.
    ''' </summary>
    Private Const Hidden As Reflection.BindingFlags = Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic
    ''' <summary>
    ''' Every host window that Shown creates is kept here so that Dispose can release it. xUnit
    ''' builds a new instance of the class for each test and disposes it afterwards, so each test's
    ''' windows go away when that test ends.
    ''' </summary>
    Private ReadOnly hosts As New List(Of Form)

    ''' <summary>
    ''' Disposing a host also disposes the pane it holds, because the pane sits in the host's
    ''' Controls collection.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        hosts.ForEach(Sub(host) host.Dispose())
    End Sub

    ''' <summary>
    ''' Runs a fixed ten passes of the message loop rather than waiting on any condition. Load
    ''' handlers, posted messages and timer ticks each get a few rounds to run before the test reads
    ''' what they changed.
    ''' </summary>
    Private Shared Sub Pump()
        For i As Integer = 1 To 10
            System.Windows.Forms.Application.DoEvents()
        Next
    End Sub

    ''' <summary>
    ''' Shows the pane in a window, as the main window's view host does, and lets its load run.
    ''' </summary>
    Private Function Shown(Of T As Control)(ByVal pane As T) As T
        ' A plain Form stands in for the main window. It is recorded in hosts before it is shown,
        ' so it is disposed even if the pane's load throws.
        Dim host As New Form()
        hosts.Add(host)
        host.Controls.Add(pane)
        host.Show()
        ' Pumping after Show lets the pane's Load and first binding finish, so a caller can read
        ' the grid rows as soon as Shown returns.
        Pump()
        Return pane
    End Function

    ''' <summary>
    ''' Runs action while a timer hands the last modal T that opens to work, then closes it if work
    ''' left it open. The T must open; what work throws is thrown here.
    ''' </summary>
    Private Shared Sub Driving(Of T As Form)(ByVal work As Action(Of T), ByVal action As Action)
        ' Both locals are captured by the Tick lambda. The test thread reads them after action
        ' returns, and both run on the same UI thread.
        Dim worked As Boolean = False, failure As Exception = Nothing
        ' A Windows Forms timer ticks on the UI thread, including inside the modal loop of
        ' ShowDialog. Its handler therefore runs while action is blocked waiting for the dialog to
        ' close.
        Using timer As New System.Windows.Forms.Timer()
            timer.Interval = 10
            AddHandler timer.Tick, Sub()
                                       ' Only modal forms count, so host windows and forms shown
                                       ' without ShowDialog are skipped. LastOrDefault picks the
                                       ' most recently opened match, which is the nested one when
                                       ' a dialog opens another.
                                       Dim dialog As T = System.Windows.Forms.Application.OpenForms.OfType(Of T)().LastOrDefault(Function(f) f.Modal)
                                       ' Until a matching dialog appears, the handler returns and
                                       ' the timer keeps ticking.
                                       If dialog Is Nothing Then Return
                                       ' The timer is stopped before work runs. Work pumps
                                       ' messages through Click and Pump, and without this stop a
                                       ' later tick could hand the same dialog to work a second
                                       ' time.
                                       timer.Stop()
                                       worked = True
                                       ' The exception is caught so that it does not escape into
                                       ' the message loop of ShowDialog. It is stored in failure
                                       ' and rethrown once action has returned.
                                       Try
                                           work(dialog)
                                       Catch ex As Exception
                                           failure = ex
                                       End Try
                                       ' Closing a dialog that work left open ends its modal loop,
                                       ' so action can return. A dialog that work already closed,
                                       ' for example by a save-and-close click, is left alone.
                                       If dialog.Visible Then dialog.Close()
                                   End Sub
            timer.Start()
            ' Action runs synchronously. When it opens the dialog, it returns only after the tick
            ' handler has closed that dialog.
            action()
        End Using
        ' If no tick ever found a modal T, action returned without opening one, and the test fails
        ' with the type's name.
        Assert.True(worked, GetType(T).Name & " did not open")
        ' ExceptionDispatchInfo rethrows the exception from work with its original stack trace, so
        ' the failing assertion inside the dialog is reported where it happened.
        If failure IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(failure).Throw()
    End Sub

    ''' <summary>
    ''' The command bar must be a direct child named CommandBar, because Controls(name) searches
    ''' only one level. The button is then looked up by item name, and PerformClick raises its Click
    ''' as a user's click would.
    ''' </summary>
    Private Shared Sub Click(ByVal form As RecordFormBase, ByVal button As String)
        CType(form.Controls("CommandBar"), ToolStrip).Items(button).PerformClick()
        Pump()
    End Sub

    ''' <summary>
    ''' The values of one column of the rows a list shows.
    ''' </summary>
    Private Shared Function Shows(ByVal grid As DataGridView, Optional ByVal column As String = "Name") As String()
        ' Each grid row carries in its Tag the DataRow it was built from, and the column is read
        ' from that row rather than from the cells. The values come back in display order, which
        ' the tests use to check sorting and selection. For example, Shows(grid, "LastName") on a
        ' single-row list returns that row's last name as a one-element array.
        Return grid.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(CType(r.Tag, DataRow)(column))).ToArray()
    End Function

    ''' <summary>
    ''' Clearing first leaves exactly one selected row. The pane's Open and Delete, which the tests
    ''' call right after, then act on that record alone.
    ''' </summary>
    Private Shared Sub SelectRow(ByVal grid As DataGridView, ByVal index As Integer)
        grid.ClearSelection()
        grid.Rows(index).Selected = True
    End Sub

    ''' <summary>
    ''' Builds a Common.Business object by name, looking the type up in the assembly that holds
    ''' Database.AccessDb, and optionally sets one integer property. It then calls the matching
    ''' facade's Insert method and returns its result as the new record's ID. For example,
    ''' Insert("Annual", "AccountID", 5) creates an Annual with AccountID 5 and calls
    ''' AnnualFacade.InsertAnnual. With a Nothing column, the record keeps its defaults.
    ''' </summary>
    Private Shared Function Insert(ByVal entity As String, ByVal column As String, ByVal value As Integer) As Integer
        Dim data As Reflection.Assembly = GetType(Database.AccessDb).Assembly
        ' Passing True to GetType makes a misspelled entity throw at once instead of returning
        ' Nothing.
        Dim record As Object = Activator.CreateInstance(data.GetType("Common.Business." & entity, True))
        If column IsNot Nothing Then record.GetType().GetProperty(column).SetValue(record, value, Nothing)
        Dim facade As Object = Activator.CreateInstance(data.GetType("Database." & entity & "Facade", True))
        Return CInt(facade.GetType().GetMethod("Insert" & entity).Invoke(facade, New Object() {record}))
    End Function

    ''' <summary>
    ''' Walks the whole control tree depth first. Each grid is yielded before any grid nested inside
    ''' it, so grids in tab pages, panels and child panes are all found.
    ''' </summary>
    Private Shared Iterator Function Grids(ByVal parent As Control) As IEnumerable(Of Common.OutlookGrid)
        For Each child As Control In parent.Controls
            If TypeOf child Is Common.OutlookGrid Then Yield CType(child, Common.OutlookGrid)
            For Each grid As Common.OutlookGrid In Grids(child)
                Yield grid
            Next
        Next
    End Function

    ''' <summary>
    ''' Calls a protected or private handler such as OnLinkClicked with one EventArgs, as the
    ''' control's own event plumbing would. GetMethod matches by name alone, so it throws an
    ''' ambiguity error if the type has overloads of that name among its non-public instance
    ''' methods.
    ''' </summary>
    Private Shared Sub Invoke(ByVal target As Object, ByVal method As String, ByVal e As EventArgs)
        target.GetType().GetMethod(method, Hidden).Invoke(target, New Object() {e})
        Pump()
    End Sub

    ''' <summary>
    ''' Chooses a combo's "Click to add new" entry as a user does.
    ''' </summary>
    Private Shared Sub ChooseAddNew(ByVal combo As Common.XPComboLabel)
        ' Pumping first lets the combo fill its item list, so that the entry at index 0 exists
        ' when it is selected.
        Pump()
        combo.Editor.SelectedIndex = 0
        ' Setting SelectedIndex in code does not raise SelectionChangeCommitted, because that
        ' event fires only on a user's choice. The protected raiser is therefore called directly,
        ' which is what opens the add-new form.
        Invoke(combo.Editor, "OnSelectionChangeCommitted", EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' Adds a lookup item through the combo's "add new" form, then picks it in the combo.
    ''' </summary>
    Private Shared Sub AddingNew(Of T As RecordFormBase)(ByVal combo As Common.XPComboLabel, ByVal fill As Action(Of T), ByVal added As Func(Of Integer))
        ' Driving waits for the T form that the add-new choice opens, lets fill set its fields,
        ' then saves and closes it. ChooseAddNew returns once that form has closed.
        Driving(Of T)(Sub(form)
                          fill(form)
                          Click(form, "SaveAndCloseButton")
                      End Sub, Sub() ChooseAddNew(combo))
        ' The added function is called only after the save, so it reads the new row back from the
        ' database. For example, the first city's ID is read after the city form has saved it.
        combo.SelectedValue = added()
        ' The combo keeps the value only if the new item is now in its list. This assertion
        ' therefore checks that the combo reloaded its items after the add.
        Assert.Equal(added(), combo.SelectedValue)
    End Sub

    Private Shared Sub ClickItem(ByVal item As DevComponents.DotNetBar.ButtonItem)
        ' StripItem is a non-public property of the toolbar item that holds its ToolStripItem.
        ' Clicking that item runs the menu command. No pump follows, so callers pump themselves
        ' when they need the result.
        CType(item.GetType().GetProperty("StripItem", Hidden).GetValue(item, Nothing), ToolStripItem).PerformClick()
    End Sub

    ''' <summary>
    ''' Answers the file or folder dialog that opens during action with path, as a user picks it.
    ''' </summary>
    Private Shared Sub Picking(ByVal path As String, ByVal action As Action)
        ' Looks for the last modal Form and reads its private owner field to decide what to
        ' answer. This requires the file or folder dialog to be the most recent modal form open
        ' during action.
        Driving(Of Form)(Sub(dialog)
                             Dim owner As Object = dialog.GetType().GetField("owner", Hidden).GetValue(dialog)
                             ' For a folder owner, the path is written to SelectedPath. Setting
                             ' DialogResult to OK on a modal form then closes it as an OK answer.
                             If TypeOf owner Is FolderBrowserDialog Then
                                 CType(owner, FolderBrowserDialog).SelectedPath = path
                                 dialog.DialogResult = DialogResult.OK
                             Else
                                 ' For any other owner, the object is treated as a FileDialog. The
                                 ' path is typed into its file-name box and its open or save
                                 ' button is clicked, as a user would finish the dialog.
                                 CType(GetType(FileDialog).GetField("fileNameComboBox", Hidden).GetValue(owner), Control).Text = path
                                 CType(GetType(FileDialog).GetField("openSaveButton", Hidden).GetValue(owner), Button).PerformClick()
                             End If
                         End Sub, action)
    End Sub

    ''' <summary>
    ''' Each entity's list pane must show every existing row plus two newly inserted ones. This
    ''' covers panes named either EntityListPane or EntityPane.
    ''' </summary>
    <Theory>
    <InlineData("Account")> <InlineData("AccountType")> <InlineData("Accrual")> <InlineData("Annual")>
    <InlineData("Applicant")> <InlineData("Application")> <InlineData("Category")> <InlineData("CategoryType")>
    <InlineData("City")> <InlineData("Code")> <InlineData("Company")> <InlineData("Country")> <InlineData("County")>
    <InlineData("Day")> <InlineData("Department")> <InlineData("District")> <InlineData("Document")>
    <InlineData("DocumentType")> <InlineData("Employee")> <InlineData("GenderType")> <InlineData("Grant")>
    <InlineData("Laborer")> <InlineData("Location")> <InlineData("Log")> <InlineData("LogType")> <InlineData("Login")>
    <InlineData("MobilityType")> <InlineData("Permission")> <InlineData("Photo")> <InlineData("Plan")>
    <InlineData("Position")> <InlineData("Reference")> <InlineData("Review")> <InlineData("ReviewType")>
    <InlineData("Role")> <InlineData("Score")> <InlineData("Status")> <InlineData("StatusType")>
    <InlineData("Succession")> <InlineData("Target")> <InlineData("User")> <InlineData("VeteranType")>
    <InlineData("Wage")> <InlineData("WageType")> <InlineData("Week")> <InlineData("WeekDay")>
    Public Sub EveryListPaneShowsItsRows(ByVal entity As String)
        ' Each test starts from a fresh database. Seeded rows may already exist, so the expected
        ' count is measured rather than assumed.
        TestDatabase.UseFreshDatabase()
        Dim data As Reflection.Assembly = GetType(Database.AccessDb).Assembly
        Dim facade As Object = Activator.CreateInstance(data.GetType("Database." & entity & "Facade", True))
        ' The condition 1=1 is always true, so this counts every row, including seeded ones.
        Dim count As Integer = CType(facade.GetType().GetMethod("Get" & entity & "ListWhere").Invoke(facade, New Object() {"1=1"}), IList).Count
        ' Two records are inserted with default values and no column set. The pane must list both.
        Insert(entity, Nothing, 0)
        Insert(entity, Nothing, 0)
        ' Finds the pane by name: EntityListPane or EntityPane. First throws if neither exists.
        Dim paneType As Type = GetType(RecordFormBase).Assembly.GetTypes().First(Function(t) t.Name = entity & "ListPane" OrElse t.Name = entity & "Pane")
        Dim pane As Control = Shown(CType(Activator.CreateInstance(paneType), Control))
        ' Single requires the pane to hold exactly one grid directly among its controls.
        Dim grid As Common.OutlookGrid = pane.Controls.OfType(Of Common.OutlookGrid)().Single()
        ' For example, with one seeded row the count is 1, so the grid must show 3 rows.
        Assert.Equal(count + 2, grid.Rows.Count)
    End Sub

    ' A list bound again (Databind) shows the rows added since, and Reload filters it (each pane's own filter text).
    <Theory>
    <InlineData("CategoryType", " AND [Name]='B'")> <InlineData("Code", " AND [Name]='B'")>
    <InlineData("Country", "[Name]='B'")> <InlineData("County", "[Name]='B'")>
    <InlineData("Week", " AND [Name]='B'")>
    Public Sub ListPaneBoundAgainShowsNewRowsAndFilters(ByVal entity As String, ByVal filter As String)
        ' Each case inserts rows named B through the facade and checks both Databind and a
        ' filtered Reload on the same pane.
        TestDatabase.UseFreshDatabase()
        Dim data As Reflection.Assembly = GetType(Database.AccessDb).Assembly
        Dim facade As Object = Activator.CreateInstance(data.GetType("Database." & entity & "Facade", True))
        ' Only panes derived from BaseListPane expose the Databind and Reload methods used below.
        Dim pane As Framework.Gui.BaseListPane = Shown(CType(Activator.CreateInstance(GetType(RecordFormBase).Assembly.GetType("Workforce." & entity & "ListPane", True)), Framework.Gui.BaseListPane))
        Dim grid As Common.OutlookGrid = pane.Controls.OfType(Of Common.OutlookGrid)().Single()
        ' The starting row count includes seeded rows. Each insert must add exactly one row on top
        ' of it.
        Dim count As Integer = grid.Rows.Count
        ' The whole exchange runs with OK as the answer to any message box, and the figure
        ' Answering returns must be 0.
        Assert.Equal(0, GuiTests.Answering(DialogResult.OK,
            Sub()
                For i As Integer = 1 To 2
                    Dim record As Object = Activator.CreateInstance(data.GetType("Common.Business." & entity, True))
                    record.GetType().GetProperty("Name").SetValue(record, "B", Nothing)
                    facade.GetType().GetMethod("Insert" & entity).Invoke(facade, New Object() {record})
                    ' After each insert, Databind(Nothing) rebinds the list. On the first pass the
                    ' grid must show count + 1 rows, and on the second count + 2.
                    pane.Databind(Nothing)
                    Assert.Equal(count + i, grid.Rows.Count)
                Next
                ' Each pane's filter text has its own form. Some cases start with AND, so that
                ' pane appends the text to a condition of its own; others are a complete
                ' condition. Either way, only the two B rows remain.
                pane.Reload(filter)
                Assert.Equal({"B", "B"}, Shows(grid))
            End Sub))
    End Sub

    ''' <summary>
    ''' A record form opened on its first record must show in every one of its child lists the child
    ''' linked to that record, and must leave out the child linked to the second record.
    ''' </summary>
    <Theory>
    <InlineData("AccountForm", "Account", "Accrual", "AccountID")> <InlineData("AccountForm", "Account", "Annual", "AccountID")>
    <InlineData("AccountTypeForm", "AccountType", "Account", "AccountTypeID")>
    <InlineData("ApplicantForm", "Applicant", "Application", "ApplicantID")>
    <InlineData("EmployeeForm", "Employee", "Accrual", "EmployeeID")> <InlineData("EmployeeForm", "Employee", "Annual", "EmployeeID")>
    <InlineData("EmployeeForm", "Employee", "Document", "EmployeeID")> <InlineData("EmployeeForm", "Employee", "Grant", "EmployeeID")>
    <InlineData("EmployeeForm", "Employee", "Photo", "EmployeeID")> <InlineData("EmployeeForm", "Employee", "Review", "EmployeeID")>
    <InlineData("EmployeeForm", "Employee", "Succession", "EmployeeID")> <InlineData("EmployeeForm", "Employee", "Target", "EmployeeID")>
    <InlineData("CodeForm", "Code", "Applicant", "CodeID")> <InlineData("CodeForm", "Code", "Employee", "CodeID")>
    <InlineData("CategoryTypeForm", "CategoryType", "Category", "CategoryTypeID")>
    <InlineData("CityForm", "City", "Company", "CityID")> <InlineData("CityForm", "City", "Employee", "CityID")>
    <InlineData("CompanyForm", "Company", "Location", "CompanyID")>
    <InlineData("CountryForm", "Country", "District", "CountryID")> <InlineData("CountryForm", "Country", "Location", "CountryID")>
    <InlineData("CountyForm", "County", "Company", "CountyID")>
    <InlineData("DepartmentForm", "Department", "Application", "DepartmentID")> <InlineData("DepartmentForm", "Department", "Employee", "DepartmentID")>
    <InlineData("DistrictForm", "District", "Applicant", "DistrictID")> <InlineData("DistrictForm", "District", "Company", "DistrictID")>
    <InlineData("DistrictForm", "District", "Employee", "DistrictID")>
    <InlineData("DocumentForm", "Document", "Log", "DocumentID")>
    <InlineData("DocumentTypeForm", "DocumentType", "Document", "DocumentTypeID")>
    <InlineData("GenderTypeForm", "GenderType", "Applicant", "GenderTypeID")> <InlineData("GenderTypeForm", "GenderType", "Employee", "GenderTypeID")>
    <InlineData("LaborerForm", "Laborer", "Employee", "LaborerID")>
    <InlineData("LocationForm", "Location", "Department", "LocationID")> <InlineData("LocationForm", "Location", "Employee", "LocationID")>
    <InlineData("LogTypeForm", "LogType", "Log", "LogTypeID")>
    <InlineData("PermissionForm", "Permission", "User", "PermissionID")>
    <InlineData("PlanForm", "Plan", "Employee", "PlanID")>
    <InlineData("PositionForm", "Position", "Application", "PositionID")> <InlineData("PositionForm", "Position", "Employee", "PositionID")>
    <InlineData("PositionForm", "Position", "Succession", "PositionID")>
    <InlineData("ReferenceForm", "Reference", "Applicant", "ReferenceID")> <InlineData("ReferenceForm", "Reference", "Employee", "ReferenceID")>
    <InlineData("ReviewTypeEditForm", "ReviewType", "Review", "ReviewTypeID")>
    <InlineData("RoleEditForm", "Role", "User", "RoleID")>
    <InlineData("StatusView", "Status", "Employee", "StatusID")>
    <InlineData("StatusTypeDialog", "StatusType", "Status", "StatusTypeID")>
    <InlineData("UserForm", "User", "Login", "UserID")> <InlineData("UserForm", "User", "Log", "UserID")>
    <InlineData("VeteranTypeForm", "VeteranType", "Applicant", "VeteranTypeID")> <InlineData("VeteranTypeForm", "VeteranType", "Employee", "VeteranTypeID")>
    <InlineData("WageTypeForm", "WageType", "Wage", "WageTypeID")>
    Public Sub ChildListsFollowTheirRecord(ByVal formName As String, ByVal parent As String, ByVal child As String, ByVal column As String)
        TestDatabase.UseFreshDatabase()
        Dim data As Reflection.Assembly = GetType(Database.AccessDb).Assembly
        ' Two parents are inserted so that there are at least two to tell apart, alongside any
        ' seeded ones.
        Insert(parent, Nothing, 0)
        Insert(parent, Nothing, 0)
        ' The first two records (a seeded company or user comes first: company settings edit it).
        Dim facade As Object = Activator.CreateInstance(data.GetType("Database." & parent & "Facade", True))
        ' Ordering by ID makes parents(0) and parents(1) the two lowest IDs.
        Dim parents As IList = CType(facade.GetType().GetMethod("Get" & parent & "ListWhere").Invoke(facade, New Object() {"1=1 ORDER BY " & parent & "ID"}), IList)
        ' CallByName reads the parent's ID property. For example, with City as parent and Company
        ' as child, one company gets the first city's CityID and another company gets the second
        ' city's.
        Dim childId As Integer = Insert(child, column, CallByName(parents(0), parent & "ID", CallType.Get))
        Dim otherId As Integer = Insert(child, column, CallByName(parents(1), parent & "ID", CallType.Get))
        ' Each named form has a constructor taking its record, so CreateInstance passes parents(0)
        ' as that argument.
        Using form As Form = CType(Activator.CreateInstance(GetType(RecordFormBase).Assembly.GetType("Workforce." & formName, True), parents(0)), Form)
            form.Show()
            Pump()
            ' Only grids whose containing control is named after the child are kept, such as
            ' CompanyListPane, CompanyList or CompanyPane. Grids for other lists on the same form
            ' are ignored.
            Dim lists As Common.OutlookGrid() = Grids(form).Where(Function(g) g.Parent.GetType().Name.StartsWith(child & "List") OrElse g.Parent.GetType().Name = child & "Pane").ToArray()
            Assert.NotEmpty(lists)
            For Each grid As Common.OutlookGrid In lists
                ' IDs are compared as strings, because Shows converts every cell with CStr.
                Assert.Contains(childId.ToString(), Shows(grid, child & "ID"))
                Assert.DoesNotContain(otherId.ToString(), Shows(grid, child & "ID"))
            Next
            ' The forms' Dispose keeps their window (it never calls the base), so it is destroyed here.
            form.GetType().GetMethod("DestroyHandle", Hidden).Invoke(form, Nothing)
        End Using
    End Sub

    ''' <summary>
    ''' An employee is created with a city added through the city combo, then renamed from the list
    ''' and finally deleted.
    ''' </summary>
    <Fact>
    Public Sub EmployeeAddedWithANewCityEditedAndDeleted()
        TestDatabase.UseFreshDatabase()
        Dim pane As EmployeeListPane = Shown(New EmployeeListPane())
        ' CreateNew opens the employee form modally. Driving fills it while CreateNew waits.
        Driving(Of EmployeeForm)(Sub(form)
                                     Dim view As EmployeeDetailView = form.EmployeeView1
                                     ' The new city's ID is read as the first city in the
                                     ' database, so this relies on the fresh database listing the
                                     ' new city first.
                                     AddingNew(Of CityForm)(view._cityIdEditor, Sub(f) f.CityView1.CityNameEditor1.Text = "Oslo", Function() New Database.CityFacade().GetAllCities()(0).CityID)
                                     view._firstNameEditor.Text = "Kari"
                                     view._lastNameEditor.Text = "Nordmann"
                                     ' Save and close ends the modal form. The list must then show
                                     ' the new employee without any reload by the test.
                                     Click(form, "SaveAndCloseButton")
                                 End Sub, AddressOf pane.CreateNew)
        Assert.Equal({"Nordmann"}, Shows(pane.EmployeeList, "LastName"))
        Dim kari As Employee = New Database.EmployeeFacade().GetAllEmployees()(0)
        Assert.Equal("Oslo", kari.City.Name)

        ' Open acts on the selected row, so the single row is selected first.
        SelectRow(pane.EmployeeList, 0)
        Driving(Of EmployeeForm)(Sub(form)
                                     form.EmployeeView1._lastNameEditor.Text = "Hansen"
                                     Click(form, "SaveAndCloseButton")
                                 End Sub, AddressOf pane.Open)
        Assert.Equal({"Hansen"}, Shows(pane.EmployeeList, "LastName"))

        ' Delete acts on the row still selected from the edit, the only row, and the list must
        ' then be empty.
        pane.Delete()
        Assert.Empty(Shows(pane.EmployeeList))
    End Sub

    <Fact>
    Public Sub ApplicantAddedWithANewDistrictThenConvertedToAnEmployee()
        ' An applicant is added with a district created through the district combo, then converted
        ' into an employee. Converting with the data file unreachable must show a message.
        TestDatabase.UseFreshDatabase()
        Dim pane As ApplicantListPane = Shown(New ApplicantListPane())
        Driving(Of ApplicantForm)(Sub(form)
                                      Dim view As ApplicantDetailView = form.ApplicantView
                                      ' The district form is opened from the applicant view's
                                      ' combo, and its saved ID is read back as the first
                                      ' district.
                                      AddingNew(Of DistrictForm)(view.DistrictIdEditor, Sub(f) f.DistrictView1.DistrictNameEditor1.Text = "North", Function() New Database.DistrictFacade().GetAllDistricts()(0).DistrictID)
                                      view.FirstNameEditor.Text = "Ann"
                                      view.LastNameEditor.Text = "Lee"
                                      view.EmailEditor.Text = "ann@example.org"
                                      Click(form, "SaveAndCloseButton")
                                  End Sub, AddressOf pane.CreateNew)
        Assert.Equal({"Lee"}, Shows(pane.ApplicantList, "LastName"))
        Assert.Equal("North", New Database.ApplicantFacade().GetAllApplicants()(0).District.Name)

        SelectRow(pane.ApplicantList, 0)
        ' The convert link is clicked through its protected raiser with the link's first entry, as
        ' a user's click on the label would.
        Driving(Of ApplicantForm)(Sub(form) Invoke(form.ApplicantView.ConvertLink, "OnLinkClicked", New LinkLabelLinkClickedEventArgs(form.ApplicantView.ConvertLink.Links(0))), AddressOf pane.Open)
        ' Single fails if conversion made no employee or more than one. The copied last name and
        ' first e-mail field are checked next.
        Dim hired As Employee = New Database.EmployeeFacade().GetAllEmployees().Single()
        Assert.Equal("Lee", hired.LastName)
        Assert.Equal("ann@example.org", hired.Email1)

        ' With the data file out of reach, converting says why.
        Driving(Of ApplicantForm)(Sub(form) Assert.NotEqual(0, TestDatabase.AnsweredWithTheDataOutOfReach(
                                      Sub() Invoke(form.ApplicantView.ConvertLink, "OnLinkClicked", New LinkLabelLinkClickedEventArgs(form.ApplicantView.ConvertLink.Links(0))))),
                                  AddressOf pane.Open)
    End Sub

    <Fact>
    Public Sub AnnualRatesByAccountAndTheMaintenanceResets()
        ' Two accounts are created with different type IDs. The first gets two annuals and the
        ' second gets one, so the dialog's effect can be told apart by account.
        TestDatabase.UseFreshDatabase()
        Dim annual As Integer = Insert("Account", "AccountTypeID", 13), other As Integer = Insert("Account", "AccountTypeID", 14)
        For Each account As Integer In New Integer() {annual, annual, other}
            Insert("Annual", "AccountID", account)
        Next
        ' An accrual with 5 taken on the first account gives the reset something to clear.
        Dim accrual As New Accrual()
        accrual.AccountID = annual
        accrual.Taken = 5
        Call New Database.AccrualFacade().InsertAccrual(accrual)
        ' One log row is inserted so the log reset has something to remove.
        Insert("Log", Nothing, 0)

        ' Tools > Annual rates: the chosen account's annuals take the new value.
        Using dialog As New AnnualRateDialog()
            ' The dialog is shown modeless, so the test can set its controls and click Apply
            ' directly, without Driving.
            dialog.Show()
            Pump()
            dialog.AccountIDEditor1.SelectedValue = annual
            dialog.numAnnual.Value = 7
            dialog.btnApply.PerformClick()
            ' Apply must set DialogResult to OK.
            Assert.Equal(DialogResult.OK, dialog.DialogResult)
        End Using
        Dim pane As AnnualListPane = Shown(New AnnualListPane())
        ' The two annuals of the chosen account now hold 7, and the other account's annual keeps
        ' its default of 0. The order follows the list.
        Assert.Equal({"7", "7", "0"}, Shows(pane.AnnualList, "Value"))

        ' Lists > Reset > Accrual taken (confirmed) and System changes.
        Dim menu As MaintenanceMenu = Shown(New MaintenanceMenu())
        ' The reset is answered Yes, and Answering must return 2 for this command.
        Assert.Equal(2, GuiTests.Answering(DialogResult.Yes, Sub() ClickItem(menu.ResetAccrualsItem)))
        ' The accrual's Taken of 5 must be back to 0.
        Assert.Equal(0.0, New Database.AccrualFacade().GetAllAccruals()(0).Taken)
        ' The log reset's reply count is not checked. Only the emptied table is.
        GuiTests.Answering(DialogResult.OK, Sub() ClickItem(menu.ResetLogItem))
        Assert.Empty(New Database.LogFacade().GetAllLogs())
    End Sub

    <Fact>
    Public Sub AccrualShowsItsEmployeesBalanceOnTheAccount()
        ' One annual of 20 and two accruals of 5 and 17.5 are set up on one account. The view must
        ' show allowed, taken and balance.
        TestDatabase.UseFreshDatabase()
        Dim employee As Integer = Insert("Employee", Nothing, 0), account As Integer = Insert("Account", Nothing, 0)
        Dim other As Integer = Insert("Account", Nothing, 0)
        Dim annual As New Annual()
        annual.EmployeeID = employee
        annual.AccountID = account
        annual.Value = 20
        Call New Database.AnnualFacade().InsertAnnual(annual)
        Dim accrual As Accrual = Nothing
        ' The taken amounts add up to 5 + 17.5 = 22.5, so the balance is 20 - 22.5 = -2.5.
        For Each taken As Double In {5, 17.5}
            accrual = New Accrual()
            accrual.EmployeeID = employee
            accrual.AccountID = account
            accrual.Taken = taken
            Call New Database.AccrualFacade().InsertAccrual(accrual)
        Next
        ' The form is opened on the last accrual inserted, the 17.5 one. The figures shown must
        ' cover all of the employee's accruals on the account.
        Using form As New AccrualForm(accrual)
            form.Show()
            Pump()
            Dim view As AccrualDetailView = form.AccrualView
            ' Each figure is shown with two decimals. The negative balance is shown in red.
            Assert.Equal({"20.00", "22.50", "-2.50"}, {view.labAllowed.Text, view.labTaken.Text, view.labBalance.Text})
            Assert.Equal(Drawing.Color.Red, view.labBalance.ForeColor)

            ' An account without an annual row for the employee shows no figures of the previous one.
            view.AccrualAccountIDEditor1.SelectedValue = other
            ' With no annual row, the labels read 0 without decimals, and the red of the previous
            ' account is reset to black.
            Assert.Equal({"0", "0", "0"}, {view.labAllowed.Text, view.labTaken.Text, view.labBalance.Text})
            Assert.Equal(Drawing.Color.Black, view.labBalance.ForeColor)
        End Using
    End Sub

    <Fact>
    Public Sub AccountAndAccountTypeListsReloadedWithNoFilterShowEveryRow()
        ' One new account and one new account type are added after both panes have loaded. Reload
        ' with an empty filter must then show them.
        TestDatabase.UseFreshDatabase()
        Dim accounts As AccountListPane = Shown(New AccountListPane())
        Dim types As AccountTypeListPane = Shown(New AccountTypeListPane())
        ' Account types may be seeded, so their starting count is measured.
        Dim typeCount As Integer = types.AccountTypeGrid.Rows.Count
        Insert("Account", Nothing, 0)
        Insert("AccountType", Nothing, 0)
        accounts.Reload(String.Empty)
        types.Reload(String.Empty)
        ' Single means the fresh database holds no account other than the one just inserted.
        Assert.Single(Shows(accounts.AccountList, "AccountID"))
        Assert.Equal(typeCount + 1, types.AccountTypeGrid.Rows.Count)
    End Sub

    <Fact>
    Public Sub DaysOfThisYearListedWithANewWeek()
        ' A day is added with a new week, then disappears from the list once its date is moved.
        TestDatabase.UseFreshDatabase()
        Dim pane As DayListPane = Shown(New DayListPane())
        Driving(Of DayForm)(Sub(form)
                                ' The week form is opened from the day view's week combo, and the
                                ' week's ID is read back as the first week.
                                AddingNew(Of WeekForm)(form.DayView1.DayWeekIDEditor1, Sub(f) f.WeekView.WeekNameEditor1.Text = "W1", Function() New Database.WeekFacade().GetAllWeeks()(0).WeekID)
                                Click(form, "SaveAndCloseButton")
                            End Sub, AddressOf pane.CreateNew)
        Assert.Equal("W1", New Database.DayFacade().GetAllDays().Single().Week.Name)
        Assert.Single(Shows(pane.DayList, "DayID"))
        ' The update rewrites every day's date with the fixed literal in the statement.
        Database.AccessDb.Update("UPDATE [Days] SET [DayDate] = #1/1/2001#")
        ' After Refresh the list must hold no day, so the pane's list leaves out the rewritten
        ' date.
        pane.Refresh()
        Assert.Empty(Shows(pane.DayList, "DayID"))
    End Sub

    <Fact>
    Public Sub WageOfANewTypeKeepsItsTypeWhenEdited()
        ' One wage type is inserted first, so the type added through the combo is the second one,
        ' at index 1 of the wage type list.
        TestDatabase.UseFreshDatabase()
        Insert("WageType", Nothing, 0)
        Dim pane As WageListPane = Shown(New WageListPane())
        Driving(Of WageForm)(Sub(form)
                                 AddingNew(Of WageTypeForm)(form.WageView.WageWageTypeIDEditor1, Sub(f) f.WageTypeView.NameEditor.Text = "Hourly", Function() New Database.WageTypeFacade().GetAllWageTypes()(1).WageTypeID)
                                 form.WageView.WageValueEditor1.Value = 12
                                 Click(form, "SaveAndCloseButton")
                             End Sub, AddressOf pane.CreateNew)
        ' The value of 12 appears in the list as the text 12.
        Assert.Equal({"12"}, Shows(pane.WageGrid, "Value"))

        SelectRow(pane.WageGrid, 0)
        ' The edit changes only the value to 15. The reread wage must keep the Hourly type chosen
        ' when it was created.
        Driving(Of WageForm)(Sub(form)
                                 form.WageView.WageValueEditor1.Value = 15
                                 Click(form, "SaveAndCloseButton")
                             End Sub, AddressOf pane.Open)
        Dim wage As Wage = New Database.WageFacade().GetAllWages().Single()
        Assert.Equal(15.0, wage.Value)
        Assert.Equal("Hourly", wage.WageType.Name)
    End Sub

    <Fact>
    Public Sub ReviewOfANewReviewTypeListedAndDeleted()
        ' A review is added with a new review type from its combo, listed by name, then deleted
        ' from the list.
        TestDatabase.UseFreshDatabase()
        Dim pane As ReviewListPane = Shown(New ReviewListPane())
        Driving(Of ReviewForm)(Sub(form)
                                   AddingNew(Of ReviewTypeEditForm)(form.ReviewView1.ReviewTypeEditor, Sub(f) f.ReviewTypeView1.ReviewTypeNameEditor1.Text = "Yearly", Function() New Database.ReviewTypeFacade().GetAllReviewTypes()(0).ReviewTypeID)
                                   form.ReviewView1.NameEditor.Text = "2024"
                                   Click(form, "SaveAndCloseButton")
                               End Sub, AddressOf pane.CreateNew)
        Assert.Equal({"2024"}, Shows(pane.ReviewList))
        Assert.Equal("Yearly", New Database.ReviewFacade().GetAllReviews()(0).ReviewType.Name)
        ' The single row is selected so that Delete removes that review.
        SelectRow(pane.ReviewList, 0)
        pane.Delete()
        Assert.Empty(Shows(pane.ReviewList))
    End Sub

    <Fact>
    Public Sub GrantForANewEmployeeListedByEligibility()
        ' The grant's employee is created through the combo's add-new form, which here is a full
        ' employee form.
        TestDatabase.UseFreshDatabase()
        Dim pane As GrantListPane = Shown(New GrantListPane())
        Driving(Of GrantForm)(Sub(form)
                                  ' Only the last name is filled. The new employee's ID is read
                                  ' back as the first employee.
                                  AddingNew(Of EmployeeForm)(form.GrantView1.GrantEmployeeIDEditor1, Sub(f) f.EmployeeView1._lastNameEditor.Text = "Berg", Function() New Database.EmployeeFacade().GetAllEmployees()(0).EmployeeID)
                                  form.GrantView1.GrantValueEditor1.Value = 500
                                  Click(form, "SaveAndCloseButton")
                              End Sub, AddressOf pane.CreateNew)
        ' The grant's value of 500 appears in the list as the text 500.
        Assert.Equal({"500"}, Shows(pane.GrantList, "Value"))
        Assert.Equal("Berg", New Database.GrantFacade().GetAllGrants()(0).Employee.LastName)
    End Sub

    <Fact>
    Public Sub DepartmentAndMobilityTypePlansListedAndOneOpened()
        ' Two plans are inserted in the order Stock, Bonus. The lists show them as Bonus, Stock,
        ' so they are sorted by name.
        TestDatabase.UseFreshDatabase()
        For Each name As String In {"Stock", "Bonus"}
            Dim plan As New Plan()
            plan.Name = name
            Call New Database.PlanFacade().InsertPlan(plan)
        Next
        ' The department is new and unsaved, yet its plan list still shows both plans.
        Using form As New DepartmentForm(New Department())
            form.Show()
            Pump()
            ' ClickItem does not pump, so the extra Pump lets the plan panel appear and load.
            ClickItem(form.DepartmentView1.navPlan)
            Pump()
            Dim pane As PlanListPane = form.DepartmentView1.PlanListPane1
            Assert.Equal({"Bonus", "Stock"}, Shows(pane.PlanList))
            ' Row 1 is Stock, because of the name sort.
            SelectRow(pane.PlanList, 1)
            ' A double-click raised through the protected OnDoubleClick opens the selected plan
            ' modally. Driving checks that the form shows Stock.
            Driving(Of PlanForm)(Sub(plan) Assert.Equal("Stock", plan.PlanView1.PlanNameEditor1.Text), Sub() Invoke(pane.PlanList, "OnDoubleClick", EventArgs.Empty))
            form.GetType().GetMethod("DestroyHandle", Hidden).Invoke(form, Nothing)
        End Using
        Using form As New MobilityTypeForm(New MobilityType())
            form.Show()
            Pump()
            ClickItem(form.MobilityTypeView1.navPlan)
            Pump()
            ' The nav click must switch the panel manager to the plan panel before the plan list
            ' is checked.
            Assert.Same(form.MobilityTypeView1.pnlPlan, form.MobilityTypeView1.PanelManager1.SelectedPanel)
            Assert.Equal({"Bonus", "Stock"}, Shows(form.MobilityTypeView1.PlanListPane1.PlanList))
            form.GetType().GetMethod("DestroyHandle", Hidden).Invoke(form, Nothing)
        End Using
    End Sub

    <Fact>
    Public Sub DocumentOfANewTypeWithItsFileOpened()
        ' The path UseFreshDatabase returns is an existing file, and it is stored as the
        ' document's file location.
        Dim file As String = TestDatabase.UseFreshDatabase()
        Dim pane As DocumentListPane = Shown(New DocumentListPane())
        Driving(Of DocumentForm)(Sub(form)
                                     Dim view As DocumentEditView = form.DocumentView1
                                     ' The document type is created through the type combo and
                                     ' read back as the first type.
                                     AddingNew(Of DocumentTypeForm)(view.DocumentTypeEditor, Sub(f) f.DocumentTypeView1.NameEditor.Text = "Passport", Function() New Database.DocumentTypeFacade().GetAllDocumentTypes()(0).DocumentTypeID)
                                     view.NameEditor.Text = "Scan"
                                     view.FileUrlEditor.Text = file
                                     Click(form, "SaveAndCloseButton")
                                 End Sub, AddressOf pane.CreateNew)
        Assert.Equal({"Scan"}, Shows(pane.DocumentList))
        Dim document As Document = New Database.DocumentFacade().GetAllDocuments()(0)
        Assert.Equal("Passport", document.DocumentType.Name)
        ' The saved document is reopened in a modeless form, so its view button can be clicked
        ' directly.
        Using form As New DocumentForm(document)
            form.Show()
            Pump()
            ' No program opens the file here, so the view's own error message shows.
            Assert.Equal(1, GuiTests.Answering(DialogResult.OK, AddressOf form.DocumentView1.ViewButton.PerformClick))
        End Using
    End Sub

    <Fact>
    Public Sub DepartmentAtANewLocationAndOnlyActiveCompanies()
        ' A department is added at a new location. Then an inactive company is checked to be
        ' missing from a filtered company list.
        TestDatabase.UseFreshDatabase()
        Dim pane As DepartmentListPane = Shown(New DepartmentListPane())
        Driving(Of DepartmentForm)(Sub(form)
                                       ' The location is created through the department view's
                                       ' location combo and read back as the first location.
                                       AddingNew(Of LocationForm)(form.DepartmentView1.DepartmentLocationIDEditor1, Sub(f) f.LocationView.LocationNameEditor1.Text = "HQ", Function() New Database.LocationFacade().GetAllLocations()(0).LocationID)
                                       form.DepartmentView1.DepartmentNameEditor1.Text = "Sales"
                                       Click(form, "SaveAndCloseButton")
                                   End Sub, AddressOf pane.CreateNew)
        Assert.Equal({"Sales"}, Shows(pane.DepartmentList))
        Assert.Equal("HQ", New Database.DepartmentFacade().GetAllDepartments()(0).Location.Name)

        ' A filtered company list leaves out inactive companies.
        Dim closed As Integer = Insert("Company", Nothing, 0)
        ' The inserted company is marked inactive directly in the table.
        Database.AccessDb.Update("UPDATE [Companies] SET [InActive] = True WHERE [CompanyID] = " & closed)
        Dim companies As CompanyListPane = Shown(New CompanyListPane())
        ' The unfiltered first load shows both the seeded company and the inactive one.
        Assert.Equal(2, companies.CompanyList.Rows.Count)
        ' Any filter passed to Reload also drops inactive companies. The always-true 1=1 therefore
        ' leaves only the company with ID 1.
        companies.Reload("1=1")
        Assert.Equal({"1"}, Shows(companies.CompanyList, "CompanyID"))
    End Sub

    <Fact>
    Public Sub DepartmentRenamedFromTheListStaysSelected()
        ' Two departments are inserted and the first is renamed through its form. The list must
        ' re-sort and keep the renamed record selected.
        TestDatabase.UseFreshDatabase()
        For Each name As String In {"Audit", "Sales"}
            Call New Database.DepartmentFacade().InsertDepartment(New Department With {.Name = name})
        Next
        Dim pane As DepartmentListPane = Shown(New DepartmentListPane())
        ' Row 0 is Audit, since the list sorts by name.
        SelectRow(pane.DepartmentList, 0)
        Driving(Of DepartmentForm)(Sub(form)
                                       form.DepartmentView1.DepartmentNameEditor1.Text = "Tax"
                                       Click(form, "SaveAndCloseButton")
                                   End Sub, AddressOf pane.Open)
        ' Renaming Audit to Tax moves it after Sales.
        Assert.Equal({"Sales", "Tax"}, Shows(pane.DepartmentList))
        ' The selected row must now be Tax at its new position, not whatever row took its old
        ' place.
        Assert.Equal("Tax", CStr(CType(pane.DepartmentList.SelectedRows(0).Tag, DataRow)("Name")))
    End Sub

    <Fact>
    Public Sub CityAddedEditedKeepingItsOtherFieldsAndDeleted()
        ' A city with a number and a tax is inserted directly. Those fields must survive an edit
        ' made through a view that only edits the name.
        TestDatabase.UseFreshDatabase()
        Dim city As New City()
        city.Name = "Paris"
        city.Number = "C-7"
        city.Tax = 3
        Call New Database.CityFacade().InsertCity(city)
        Dim pane As CityListPane = Shown(New CityListPane())
        Driving(Of CityForm)(Sub(form)
                                 form.CityView1.CityNameEditor1.Text = "Berlin"
                                 Click(form, "SaveAndCloseButton")
                             End Sub, AddressOf pane.CreateNew)
        ' Berlin is listed before Paris, so the list sorts by name.
        Assert.Equal({"Berlin", "Paris"}, Shows(pane.CityList))

        ' An edit of the name keeps the fields the view has no editor for.
        SelectRow(pane.CityList, 1)
        ' Row 1 is Paris, which is renamed to Lyon.
        Driving(Of CityForm)(Sub(form)
                                 form.CityView1.CityNameEditor1.Text = "Lyon"
                                 Click(form, "SaveAndCloseButton")
                             End Sub, AddressOf pane.Open)
        Assert.Equal({"Berlin", "Lyon"}, Shows(pane.CityList))
        Dim lyon As City = New Database.CityFacade().GetAllCities().Single(Function(c) c.Name = "Lyon")
        ' The number and tax set at insert must be unchanged after the name edit.
        Assert.Equal("C-7", lyon.Number)
        Assert.Equal(3.0, lyon.Tax)

        ' The form's Delete asks first and No keeps the city; the list's own Delete removes it.
        SelectRow(pane.CityList, 0)
        ' The form's Delete is answered No. The form is still open afterwards, so Driving closes
        ' it.
        Driving(Of CityForm)(Sub(form) GuiTests.Answering(DialogResult.No, Sub() Click(form, "DeleteButton")), AddressOf pane.Open)
        Assert.Equal({"Berlin", "Lyon"}, Shows(pane.CityList))
        ' Row 0, Berlin, is still selected, so the list's Delete removes it.
        pane.Delete()
        Assert.Equal({"Lyon"}, Shows(pane.CityList))
    End Sub

    <Fact>
    Public Sub UsersAndLoginsWithTheChecksTheirViewsMake()
        ' A user is added and deletions are tried on the seeded Admin and on the new user. Then
        ' logins are added with and without a password.
        TestDatabase.UseFreshDatabase()
        Dim users As UserListPane = Shown(New UserListPane())
        Driving(Of UserForm)(Sub(form)
                                 form.UserView.UserNameEditor.Text = "Eve"
                                 Click(form, "SaveAndCloseButton")
                             End Sub, AddressOf users.CreateNew)
        ' The seeded Admin is listed before the new user.
        Assert.Equal({"Admin", "Eve"}, Shows(users.UserList))
        ' The built-in Admin user is refused with a message; another user goes.
        SelectRow(users.UserList, 0)
        ' Deleting Admin is answered OK, and Answering must return 1. Both users must remain.
        Assert.Equal(1, GuiTests.Answering(DialogResult.OK, AddressOf users.Delete))
        Assert.Equal({"Admin", "Eve"}, Shows(users.UserList))
        SelectRow(users.UserList, 1)
        users.Delete()
        Assert.Equal({"Admin"}, Shows(users.UserList))

        ' A login without a password is refused; with one it is saved for the user.
        Dim logins As LoginListPane = Shown(New LoginListPane())
        ' The first save without a password is answered OK and must leave the login count at one,
        ' so nothing is saved and the form stays open for the second try.
        Driving(Of LoginForm2)(Sub(form)
                                   form.LoginView1.LoginPasswordEditor1.Text = ""
                                   GuiTests.Answering(DialogResult.OK, Sub() Click(form, "SaveAndCloseButton"))
                                   Assert.Single(New Database.LoginFacade().GetAllLogins())
                                   form.LoginView1.LoginPasswordEditor1.Text = "secret"
                                   Click(form, "SaveAndCloseButton")
                               End Sub, AddressOf logins.CreateNew)
        ' Both logins, the existing one and the new one, belong to user 1.
        Assert.Equal({"1", "1"}, Shows(logins.LoginList, "UserID"))
    End Sub

    <Fact>
    Public Sub CompanySettingsSavedTheDatabaseBackedUpAndMoved()
        ' The seeded company is renamed. The settings form then backs the database up and moves it
        ' to a new folder.
        Dim dataFile As String = TestDatabase.UseFreshDatabase()
        Dim pane As CompanyListPane = Shown(New CompanyListPane())
        ' Row 0 is the seeded company.
        SelectRow(pane.CompanyList, 0)
        Driving(Of CompanyForm)(Sub(form)
                                    form.CompanyView1.CompanyNameEditor1.Text = "Acme"
                                    Click(form, "SaveAndCloseButton")
                                End Sub, AddressOf pane.Open)
        Assert.Equal({"Acme"}, Shows(pane.CompanyList))

        Dim settings As Global.Workforce.My.MySettings = Global.Workforce.SettingsAccess.GetSettings()
        ' The data directory is pointed at the folder of this test's data file, with a trailing
        ' separator, so the view's database path equals dataFile.
        settings.DataDirectory = Path.GetDirectoryName(dataFile) & Path.DirectorySeparatorChar
        Dim folder As String = Directory.CreateDirectory(Path.Combine(Path.GetDirectoryName(dataFile), "moved")).FullName
        ' A company form built without a record opens the settings view.
        Using form As New CompanyForm()
            form.Show()
            Pump()
            Dim view As CompanySettingsView = form.CompanyView1
            Assert.Equal(dataFile, view.txtDatabase.Text)
            ' The files panel is selected before each button is clicked.
            view.PanelManager1.SelectedPanel = view.pnlFiles
            ' The save dialog is answered with the backup path, and any message box with OK. The
            ' backup must match the data file byte for byte.
            Picking(Path.Combine(folder, "backup.mdb"), Sub() GuiTests.Answering(DialogResult.OK, AddressOf view.btnBackup.PerformClick))
            Assert.Equal(File.ReadAllBytes(dataFile), File.ReadAllBytes(Path.Combine(folder, "backup.mdb")))
            view.PanelManager1.SelectedPanel = view.pnlFiles
            ' The folder dialog is answered with the new folder. The data file must appear there
            ' and the connection string must point to it.
            Picking(folder, AddressOf view.btnMove.PerformClick)
            Assert.True(File.Exists(Path.Combine(folder, "dbResource.mdb")))
            ' Backslashes in the connection string are normalized to the platform separator before
            ' comparing.
            Assert.Contains(Path.Combine(folder, "dbResource.mdb"), Database.AccessDb.ConnectionString.Replace("\"c, Path.DirectorySeparatorChar))
            ' Reading the renamed company after the move shows the moved database is the one in
            ' use.
            Assert.Equal("Acme", New Database.CompanyFacade().GetAllCompanies()(0).Name)
        End Using
        ' The setting goes back to the DataDirectory placeholder and is saved.
        settings.DataDirectory = "|DataDirectory|"
        settings.Save()
    End Sub
    <Fact>
    Public Sub CompanyAddedFromTheListOpensAsItselfAndOptionsKeepTheFirst()
        ' A company added from the list must open as itself, while the settings form keeps showing
        ' the first company.
        TestDatabase.UseFreshDatabase()
        Dim pane As CompanyListPane = Shown(New CompanyListPane())
        Driving(Of CompanyForm)(Sub(form)
                                    form.CompanyView1.CompanyNameEditor1.Text = "Beta"
                                    Click(form, "SaveAndCloseButton")
                                End Sub, AddressOf pane.CreateNew)
        ' The list shows the seeded company first and the new one second.
        Assert.Equal({"My Company", "Beta"}, Shows(pane.CompanyList))
        SelectRow(pane.CompanyList, 1)
        ' Opening row 1 must load Beta into the form rather than the first company.
        Driving(Of CompanyForm)(Sub(form) Assert.Equal("Beta", form.CompanyView1.CompanyNameEditor1.Text), AddressOf pane.Open)
        ' A company form built without a record shows the first company, even after another
        ' company has been added.
        Using form As New CompanyForm()
            form.Show()
            Pump()
            Assert.Equal("My Company", form.CompanyView1.CompanyNameEditor1.Text)
        End Using
    End Sub
End Class
