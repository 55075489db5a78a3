' Shows a people tree of employees and applicants and forwards navigation requests to a ViewHost
' navigator. Toolbar buttons and pane events all pass through the navigator's OnChangeRaised,
' either with the original pane arguments or with a ChangeEventArgs that names a TableName.
' Selecting or opening a tree node stores its tagged Employee or Applicant in one of two fields
' and clears the other. The stored person decides which menu items are enabled and whose records
' the menu handlers open or print. LoadPeopleBar rebuilds the tree in this order: detach the tree
' handlers, show a placeholder, rebuild the group skeleton, queue the facade load with
' BeginInvoke, then reattach the handlers.
Imports Common
Imports Common.Business
Imports Database
Imports Framework.Gui

Friend NotInheritable Class MainForm2
    Inherits Framework.Gui.MDIControl

#Region "Class Events and Properties"

    ''' <summary>
    ''' Receives every change notification from this form. It starts as Nothing and is assigned only
    ''' through SetNavigator, so SetNavigator must run before any button click or pane event,
    ''' because those paths call it without a null check.
    ''' </summary>
    Private _oBar As ViewHost = Nothing
    ''' <summary>
    ''' Current selection. Each selection path sets one of these fields and clears the other, so
    ''' after any person is selected at most one is non-Nothing; SetMenuState reads both to enable
    ''' menus.
    ''' </summary>
    Private _oEmployee As Employee
    Private _oApplicant As Applicant

    Public Function GetNavigator() As ViewHost
        Return _oBar
    End Function

    Public Sub SetNavigator(ByVal Value As ViewHost)
        _oBar = Value
    End Sub

#End Region

#Region "Constructor"

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

#End Region

#Region "Event Handlers"

    ''' <summary>
    ''' Builds the people tree at load only when the group button is already checked, then wires the
    ''' pane events. Both steps share one Try, so an exception before AddHandlers would leave the
    ''' panes unwired and show nothing.
    ''' </summary>
    Private Sub ShortCuts_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            If btnGroup.Checked = True Then
                LoadPeopleBar()
            End If
            AddHandlers()

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Subscribes the one Change forwarder to two events on each of the four panes, so the
    ''' navigator sees both kinds of notification with the pane as sender. Calling this a second
    ''' time would subscribe again and forward every event twice.
    ''' </summary>
    Private Sub AddHandlers()

        AddHandler EmployeePane1.Change, AddressOf Change
        AddHandler GraphPane1.ChangeNotified, AddressOf Change
        AddHandler ReportPane1.SectionChanged, AddressOf Change
        AddHandler CompanyPane1.Change, AddressOf Change

        AddHandler EmployeePane1.MenuExecuted, AddressOf Change
        AddHandler GraphPane1.NavigationRequested, AddressOf Change
        AddHandler ReportPane1.SectionRequested, AddressOf Change
        AddHandler CompanyPane1.Modified, AddressOf Change
    End Sub

    ''' <summary>
    ''' Relays the pane's sender and arguments unchanged, so the navigator can tell which pane
    ''' raised the change.
    ''' </summary>
    Private Sub Change(ByVal sender As Object, ByVal e As Framework.Gui.ChangeEventArgs)
        _oBar.OnChangeRaised(sender, e)
    End Sub


    ''' <summary>
    ''' Each toolbar handler shows the wait cursor and sends the navigator a ChangeEventArgs with
    ''' the matching TableName. The Finally restores the default cursor even when the navigator
    ''' throws, and the error itself is discarded.
    ''' </summary>
    Private Sub ChangeEmployees(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnEmployee.Click

        Me.Cursor = Cursors.WaitCursor
        Try
            _oBar.OnChangeRaised(Me, New ChangeEventArgs(TableName.Employees))
        Catch ex As Exception

        Finally
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' Same pattern as the Employees button, naming TableName.Graphs.
    ''' </summary>
    Private Sub ChangeGraphs(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnGraphs.Click
        Me.Cursor = Cursors.WaitCursor

        Try
            _oBar.OnChangeRaised(Me, New ChangeEventArgs(TableName.Graphs))

        Catch ex As Exception
        Finally
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' Same pattern, naming TableName.Reports.
    ''' </summary>
    Private Sub ChangeReports(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnReports.Click
        Me.Cursor = Cursors.WaitCursor

        Try
            _oBar.OnChangeRaised(Me, New ChangeEventArgs(TableName.Reports))
        Catch ex As Exception
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Same pattern, naming TableName.Lists.
    ''' </summary>
    Private Sub ChangeLists(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnLists.Click
        Me.Cursor = Cursors.WaitCursor

        Try
            _oBar.OnChangeRaised(Me, New ChangeEventArgs(TableName.Lists))

        Catch ex As Exception
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Same pattern, naming TableName.Applicants.
    ''' </summary>
    Private Sub ChangeApplicants(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.Cursor = Cursors.WaitCursor

        Try
            _oBar.OnChangeRaised(Me, New ChangeEventArgs(TableName.Applicants))

        Catch ex As Exception
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub


    ''' <summary>
    ''' Starts a rebuild of the people tree before telling the navigator to show the Diagram table.
    ''' An exception in either step is swallowed.
    ''' </summary>
    Private Sub ChangeDiagram(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnGroup.Click
        Try
            LoadPeopleBar()


            _oBar.OnChangeRaised(Me, New ChangeEventArgs(TableName.Diagram))
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' The tree handlers are removed first, so that clearing and refilling the nodes does not run
    ''' AfterSelect or DoubleClick against half-built nodes. AddPeopleHandlers puts them back at the
    ''' end. Removing a handler that is not attached does nothing, so the first call is harmless.
    ''' </summary>
    Private Sub LoadPeopleBar()
        Me.Cursor = Cursors.WaitCursor
        Try
            RemoveHandler tvPeople.AfterSelect, AddressOf tvPeople_AfterSelect
            RemoveHandler tvPeople.DoubleClick, AddressOf tvPeople_DoubleClick
            ' Refresh and DoEvents let the form repaint and process pending messages between
            ' steps, so the wait cursor and the placeholder tree actually appear while loading
            ' runs.
            Me.Refresh()
            System.Windows.Forms.Application.DoEvents()
            ' SetGroupMembers draws a placeholder, and LoadAllEmployees then clears the tree and
            ' replaces it with the real skeleton. The placeholder only stays visible during that
            ' gap.
            SetGroupMembers()
            Me.Refresh()
            System.Windows.Forms.Application.DoEvents()
            LoadAllEmployees()
            AddPeopleHandlers()

        Catch ex As Exception
        End Try

        Me.Cursor = Cursors.Default
    End Sub


    ''' <summary>
    ''' Builds the placeholder tree. A "People" root holds an Employees group and an Applicants
    ''' group, each with one "Loading" child. Groups use image 0, and the placeholders use images 1
    ''' and 3, the same images LoadEmployees gives to employees and applicants. The root is expanded
    ''' so the placeholders show.
    ''' </summary>
    Private Sub SetGroupMembers()
        Dim tnTree As System.Windows.Forms.TreeNode
        Try
            tvPeople.Nodes.Clear()

            tnTree = New System.Windows.Forms.TreeNode("People", 0, 0)
            tnTree.Tag = Nothing

            tnTree.Nodes.Add(New System.Windows.Forms.TreeNode("Employees", New System.Windows.Forms.TreeNode() {New System.Windows.Forms.TreeNode("Loading")}))
            tnTree.Nodes(0).ImageIndex = 0
            tnTree.Nodes(0).SelectedImageIndex = 0


            tnTree.Nodes(0).Nodes(0).ImageIndex = 1
            tnTree.Nodes(0).Nodes(0).SelectedImageIndex = 1

            tnTree.Nodes.Add(New System.Windows.Forms.TreeNode("Applicants", New System.Windows.Forms.TreeNode() {New System.Windows.Forms.TreeNode("Loading")}))
            tnTree.Nodes(1).ImageIndex = 0
            tnTree.Nodes(1).SelectedImageIndex = 0

            tnTree.Nodes(1).Nodes(0).ImageIndex = 3
            tnTree.Nodes(1).Nodes(0).SelectedImageIndex = 3


            tvPeople.Nodes.Add(tnTree)
            tvPeople.Nodes(0).Expand()

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Public reload. Unlike LoadPeopleBar it does not detach the tree handlers or draw the
    ''' placeholder first.
    ''' </summary>
    Public Sub RefreshPeople()
        LoadAllEmployees()
    End Sub

    ''' <summary>
    ''' Builds the final skeleton: a root with three groups, all using image 5, and then queues
    ''' LoadEmployees to fill them. LoadEmployees finds the groups by position (0 Employees, 1
    ''' Applicants, 2 Loading Employees), so these Adds must keep their order.
    ''' </summary>
    Private Sub LoadAllEmployees()

        Me.Cursor = Cursors.WaitCursor

        Dim tnTreeNode As System.Windows.Forms.TreeNode
        Try
            tvPeople.Nodes.Clear()
            ' Sort at the end of LoadEmployees leaves Sorted on, which would sort the category
            ' nodes below as they are added.
            tvPeople.Sorted = False

            tnTreeNode = New System.Windows.Forms.TreeNode("People", 0, 0)
            tnTreeNode.Tag = Nothing

            tvPeople.Nodes.Add(tnTreeNode)
            tnTreeNode.Nodes.Add(New System.Windows.Forms.TreeNode("Employees", 5, 5))
            tnTreeNode.Nodes.Add(New System.Windows.Forms.TreeNode("Applicants", 5, 5))
            tnTreeNode.Nodes.Add(New System.Windows.Forms.TreeNode("Loading Employees", 5, 5))

            ' BeginInvoke posts LoadEmployees to the tree's message queue and returns at once, and
            ' DoEvents pumps the queue so it gets a chance to run. The two Nothing arguments fill
            ' the sender and e parameters of LoadPeopleCallback.
            tvPeople.BeginInvoke(New LoadPeopleCallback(AddressOf LoadEmployees), Nothing, Nothing)
            System.Windows.Forms.Application.DoEvents()
        Catch ex As Exception
        Finally
            ' Hides the progress bar whether or not building the skeleton succeeded.
            ProgressBar1.Visible = False
        End Try

        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Places the progress bar over the tree and resets its range to 0..iSize. Example: for a tree
    ''' 200 wide and 401 high, the bar gets Width 190 and Top 200, because integer division gives
    ''' 401 \ 2 = 200. Top is half the tree's height and does not add the tree's own Top.
    ''' </summary>
    Private Sub ProgressSetup(ByVal iSize As Integer)

        Try
            ProgressBar1.Left = tvPeople.Left + 1
            ProgressBar1.Top = tvPeople.Height \ 2
            ProgressBar1.Width = tvPeople.Width - 10
            ProgressBar1.Visible = True
            ' Value 0 lies inside any range 0..iSize with iSize not negative, so setting it after
            ' Maximum cannot go out of range.
            ProgressBar1.Maximum = iSize
            ProgressBar1.Value = 0
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Pairs with the RemoveHandler calls in LoadPeopleBar, so a completed rebuild leaves one
    ''' subscription of each handler.
    ''' </summary>
    Private Sub AddPeopleHandlers()
        AddHandler tvPeople.AfterSelect, AddressOf tvPeople_AfterSelect
        AddHandler tvPeople.DoubleClick, AddressOf tvPeople_DoubleClick

    End Sub


    ''' <summary>
    ''' Sets Open and Delete as requested, then recomputes the person menus from the two selection
    ''' fields.
    ''' </summary>
    Private Sub SetContextMenu(ByVal bEnable As Boolean)
        Try
            cmiOpen.Enabled = bEnable
            cmiDelete.Enabled = bEnable
            SetMenuState()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Applicant items are enabled only while an applicant is stored, and employee items only while
    ''' an employee is stored. Because selection clears the other field, the two groups are not both
    ''' enabled after a person is selected.
    ''' </summary>
    Private Sub SetMenuState()
        If _oApplicant Is Nothing Then
            miNewOfferLetter.Enabled = False
            miConvert.Enabled = False
        Else
            miNewOfferLetter.Enabled = True
            miConvert.Enabled = True
        End If
        If _oEmployee Is Nothing Then
            miAccrual.Enabled = False
            miReview.Enabled = False
            miBonusTarget.Enabled = False
            miI9Document.Enabled = False
            miOptionGrant.Enabled = False
            miPhoto.Enabled = False
            miSuccession.Enabled = False
            mnuLetters.Enabled = False
        Else
            miAccrual.Enabled = True
            miReview.Enabled = True
            miBonusTarget.Enabled = True
            miI9Document.Enabled = True
            miOptionGrant.Enabled = True
            miPhoto.Enabled = True
            miSuccession.Enabled = True
            mnuLetters.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Group nodes and the root carry no Tag, so selecting one disables Open and Delete. It leaves
    ''' the stored person, and so the person menus, as they were.
    ''' </summary>
    Private Sub tvPeople_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs)


        Try
            If tvPeople.SelectedNode.Tag Is Nothing Then
                SetContextMenu(False)
                Exit Sub
            Else
                If TypeOf tvPeople.SelectedNode.Tag Is Employee Then
                    _oApplicant = Nothing
                    _oEmployee = CType(tvPeople.SelectedNode.Tag, Employee)
                ElseIf TypeOf tvPeople.SelectedNode.Tag Is Applicant Then
                    _oEmployee = Nothing
                    _oApplicant = CType(tvPeople.SelectedNode.Tag, Applicant)
                End If
                SetContextMenu(True)
            End If
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Double-clicking the tree opens the selected person's form. Errors from OpenPerson are
    ''' swallowed.
    ''' </summary>
    Private Sub tvPeople_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            OpenPerson()
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' The Open context item shares OpenPerson with double-click.
    ''' </summary>
    Private Sub cmiOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmiOpen.Click
        OpenPerson()


    End Sub

    ''' <summary>
    ''' Its signature matches LoadEmployees, so LoadEmployees can be passed to BeginInvoke.
    ''' </summary>
    Private Delegate Sub LoadPeopleCallback(ByVal sender As Object, ByVal e As EventArgs)

    ''' <summary>
    ''' Fetches all employees and files each one under a group chosen by its image, files every
    ''' applicant under group 1, then sorts the tree. Display text is "Last, First Middle", with a
    ''' middle name of "N/A" treated as empty. Example: Lee, Ann, "N/A" gives "Lee, Ann " with a
    ''' trailing space. Any failure abandons the rest of the load silently.
    ''' </summary>
    Private Sub LoadEmployees(ByVal sender As Object, ByVal e As EventArgs)
        Dim oEmployeeFacade As EmployeeFacade
        Dim oApplicantFacade As ApplicantFacade
        Dim iCount As Integer
        Dim colEmployees As List(Of Employee)
        Dim colApplicants As List(Of Applicant)
        Dim tnPeople As System.Windows.Forms.TreeNode
        Dim iImage As Integer
        Dim sMiddleName As String
        Dim tnEmployee As System.Windows.Forms.TreeNode
        Dim iApplicantImage As Integer
        Dim sApplicantMiddleName As String
        Dim tnApplicant As System.Windows.Forms.TreeNode
        Try
            oEmployeeFacade = New EmployeeFacade
            colEmployees = oEmployeeFacade.GetAllEmployees()
            ' Relies on the skeleton from LoadAllEmployees, with the root at index 0 holding three
            ' groups at fixed positions.
            tnPeople = tvPeople.Nodes(0)
            iCount = 0
            ProgressBar1.Value = 0
            ProgressBar1.Maximum = colEmployees.Count
            For Each oEmployee As Employee In colEmployees
                iImage = 1
                sMiddleName = oEmployee.MiddleName
                ' Employees with status 26 get image 4 and go under node 2. All others get image 1
                ' and go under node 0. The node's image index is what picks the group below.
                If oEmployee.StatusID = 26 Then
                    iImage = 4
                End If
                If sMiddleName = "N/A" Then
                    sMiddleName = String.Empty
                End If
                tnEmployee = New System.Windows.Forms.TreeNode(oEmployee.LastName & ", " & oEmployee.FirstName & " " & sMiddleName, iImage, iImage)
                tnEmployee.Tag = oEmployee
                ' SelectedImageIndex equals iImage because both constructor arguments are iImage.
                ' An employee with status 26 therefore goes under the Loading Employees group, and
                ' every other employee goes under Employees.
                If tnEmployee.SelectedImageIndex = 1 Then
                    tnPeople.Nodes(0).Nodes.Add(tnEmployee)
                ElseIf tnEmployee.SelectedImageIndex = 4 Then
                    tnPeople.Nodes(2).Nodes.Add(tnEmployee)
                End If
                ProgressBar1.Value = iCount
            Next

            ' Applicants all use image 3 and always go under group 1, with no status check.
            oApplicantFacade = New ApplicantFacade
            colApplicants = oApplicantFacade.GetAllApplicants()
            ProgressBar1.Value = 0
            ProgressBar1.Maximum = colApplicants.Count
            For Each oApplicant As Applicant In colApplicants
                iApplicantImage = 3
                sApplicantMiddleName = oApplicant.MiddleName
                If sApplicantMiddleName = "N/A" Then
                    sApplicantMiddleName = String.Empty
                End If
                tnApplicant = New System.Windows.Forms.TreeNode(oApplicant.LastName & ", " & oApplicant.FirstName & " " & sApplicantMiddleName, iApplicantImage, iApplicantImage)
                tnApplicant.Tag = oApplicant
                tnPeople.Nodes(1).Nodes.Add(tnApplicant)
                ProgressBar1.Value = iCount
            Next

            ' Sort orders every level by text, including the groups, which end up as Applicants,
            ' Employees, Loading Employees. The index-based filing above must therefore happen
            ' before this call.
            tvPeople.Sort()
            tvPeople.Nodes(0).Expand()
            ' Selects the root's first child, which after the sort is the Applicants group. Its
            ' Tag is Nothing, so if AfterSelect is attached it disables Open and Delete.
            tvPeople.SelectedNode = tvPeople.Nodes(0).Nodes(0)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Opens a modal form on a blank Applicant and disposes it when closed. Errors are swallowed.
    ''' </summary>
    Private Sub AddApplicant(ByVal sender As Object, ByVal e As System.EventArgs) Handles miNewApplicant.Click

        Try
            Dim oApplicantView As New ApplicantForm(New Applicant)
            oApplicantView.ShowDialog()
            oApplicantView.Dispose()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Throwing on a missing applicant reuses the catch's warning box. PrintOfferLetter swallows
    ''' its own errors, so this box mostly shows the guard message.
    ''' </summary>
    Private Sub miNewOfferLetter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miNewOfferLetter.Click
        Try
            If _oApplicant Is Nothing Then Throw New Exception("Please select an applicant")
            PrintOfferLetter()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Warning", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    ''' <summary>
    ''' Unlike the print paths, ConvertApplicantToEmployee rethrows, so insert failures also reach
    ''' this message box.
    ''' </summary>
    Private Sub miConvert_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miConvert.Click
        Try
            If _oApplicant Is Nothing Then Throw New Exception("Please select an applicant to convert")
            ConvertApplicantToEmployee()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Convert to Employee", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    Private Sub ConvertApplicantToEmployee()
        Dim oEmployee As Employee
        Dim iCount As Integer
        Dim oEmployeeFacade As EmployeeFacade
        Dim sMiddleName, sName As String
        ' Copies the selected applicant into a new employee record and inserts it. Any failure,
        ' including a failed insert, is passed on to the caller's message box.
        Try
            oEmployee = New Employee
            iCount = 0
            oEmployeeFacade = New EmployeeFacade
            ' The new employee's Number is the current employee count plus one. Example: 41
            ' existing employees give Number "42".
            iCount = oEmployeeFacade.GetAllEmployees().Count
            sMiddleName = String.Empty
            ' A middle name of "N/A" or an empty one becomes empty in Name, which leaves a double
            ' space. Example: Ann, "", Lee gives "Ann  Lee". MiddleName itself is copied raw,
            ' "N/A" included.
            If _oApplicant.MiddleName <> "N/A" AndAlso _oApplicant.MiddleName.Length > 0 Then
                sMiddleName = _oApplicant.MiddleName
            End If
            With _oApplicant
                sName = .FirstName & " " & sMiddleName & " " & .LastName
                oEmployee.Address1 = .Address1
                oEmployee.Address2 = .Address2
                oEmployee.Address3 = .Address3
                oEmployee.BirthDate = .BirthDate
                oEmployee.CellPhone = .CellPhone
                oEmployee.CodeID = .CodeID
                oEmployee.Comments = .Comments
                oEmployee.DateStamp = Now
                oEmployee.Degrees = .Degrees
                ' Applicant Email maps to Email1, and Zip maps to ZipCode further down.
                oEmployee.Email1 = .Email
                oEmployee.Exemptions = .Exemptions
                oEmployee.FaxPhone = .FaxPhone
                oEmployee.FirstName = .FirstName
                oEmployee.Name = sName
                oEmployee.GenderTypeID = .GenderTypeID
                oEmployee.HireDate = Now
                oEmployee.HomePhone = .HomePhone
                oEmployee.IsRehirable = True
                oEmployee.VeteranTypeID = .VeteranTypeID
                oEmployee.LastName = .LastName
                oEmployee.MiddleName = .MiddleName
                oEmployee.Number = (iCount + 1).ToString()
                oEmployee.OfficePhone = .OfficePhone
                oEmployee.ReferenceID = .ReferenceID
                ' Review date is 60 days from now, separation date is 100 years out, the employee
                ' is marked rehirable, and StatusID is 25.
                oEmployee.ReviewDate = Now.AddDays(60)
                oEmployee.SeparationDate = Now.AddYears(100)
                oEmployee.TaxNumber = .TaxNumber
                oEmployee.DistrictID = .DistrictID
                oEmployee.StatusID = 25
                oEmployee.ZipCode = .Zip
            End With
            oEmployeeFacade.InsertEmployee(oEmployee)
        Catch ex As System.Exception
            Throw
        End Try
    End Sub


    ''' <summary>
    ''' Opens a modal form on a blank Employee and disposes it when closed. Errors are swallowed.
    ''' </summary>
    Private Sub NewEmployee(ByVal sender As Object, ByVal e As System.EventArgs) Handles miNewEmployee.Click

        Try
            Dim oEmployeeView As New EmployeeForm(New Employee)
            oEmployeeView.ShowDialog()
            oEmployeeView.Dispose()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Same guard pattern as the offer letter, requiring a stored employee.
    ''' </summary>
    Private Sub miNewEmployment_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miEmployment.Click
        Try
            If _oEmployee Is Nothing Then Throw New Exception("Please select an Employee")
            PrintEmploymentLetter()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Warning", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    ''' <summary>
    ''' Same guard. The separation letter is produced by EmployeeSummaryLauncher.
    ''' </summary>
    Private Sub miSeparation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miSeparation.Click
        Try

            If _oEmployee Is Nothing Then Throw New Exception("Please select an Employee")

            PrintSeparationLetter()

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Warning", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try

    End Sub

    ''' <summary>
    ''' Each employee menu handler follows one pattern. It guards on the stored employee, creates a
    ''' new record with only EmployeeID set from that employee, shows its form modally, and disposes
    ''' it. Any error, the guard included, shows as a warning box.
    ''' </summary>
    Private Sub miAccrual_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miAccrual.Click
        Try
            If _oEmployee Is Nothing Then Throw New Exception("Please select an Employee")
            Dim oAccrual As Business.Accrual = New Business.Accrual
            oAccrual.EmployeeID = _oEmployee.EmployeeID
            Dim oAccrualView As New AccrualForm(oAccrual)
            oAccrualView.ShowDialog()
            oAccrualView.Dispose()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Warning", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    ''' <summary>
    ''' Same pattern, using a Review record and ReviewForm.
    ''' </summary>
    Private Sub miReview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miReview.Click
        Try
            If _oEmployee Is Nothing Then Throw New Exception("Please select an Employee")
            Dim oReview As Business.Review = New Business.Review
            oReview.EmployeeID = _oEmployee.EmployeeID
            Dim oReviewView As New ReviewForm(oReview)
            oReviewView.ShowDialog()
            oReviewView.Dispose()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Warning", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    ''' <summary>
    ''' Same pattern, using a Target record and TargetForm.
    ''' </summary>
    Private Sub miBonusTarget_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miBonusTarget.Click
        Try
            If _oEmployee Is Nothing Then Throw New Exception("Please select an Employee")
            Dim oTargetHeader As Business.Target = New Business.Target
            oTargetHeader.EmployeeID = _oEmployee.EmployeeID
            Dim oTargetView As New TargetForm(oTargetHeader)
            oTargetView.ShowDialog()
            oTargetView.Dispose()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Warning", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    ''' <summary>
    ''' Same pattern, using a Document record and DocumentForm.
    ''' </summary>
    Private Sub miDocumentI9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miI9Document.Click
        Try
            If _oEmployee Is Nothing Then Throw New Exception("Please select an Employee")
            Dim oDocument As Business.Document = New Business.Document
            oDocument.EmployeeID = _oEmployee.EmployeeID
            Dim oDocumentView As New DocumentForm(oDocument)
            oDocumentView.ShowDialog()
            oDocumentView.Dispose()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Warning", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    ''' <summary>
    ''' Same pattern, using a Grant record and GrantForm.
    ''' </summary>
    Private Sub miOptionGrant_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miOptionGrant.Click
        Try
            If _oEmployee Is Nothing Then Throw New Exception("Please select an Employee")
            Dim oOptionGrant As Business.Grant = New Business.Grant
            oOptionGrant.EmployeeID = _oEmployee.EmployeeID
            Dim oGrantView As New GrantForm(oOptionGrant)
            oGrantView.ShowDialog()
            oGrantView.Dispose()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Warning", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    ''' <summary>
    ''' Same pattern, using a Photo record and PhotoForm.
    ''' </summary>
    Private Sub miPhoto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miPhoto.Click
        Try
            If _oEmployee Is Nothing Then Throw New Exception("Please select an Employee")
            Dim oPhoto As Business.Photo = New Business.Photo
            oPhoto.EmployeeID = _oEmployee.EmployeeID
            Dim oPhotoView As New PhotoForm(oPhoto)
            oPhotoView.ShowDialog()
            oPhotoView.Dispose()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Warning", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    ''' <summary>
    ''' Same pattern, using a Succession record and SuccessionView.
    ''' </summary>
    Private Sub miSuccession_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miSuccession.Click
        Try
            If _oEmployee Is Nothing Then Throw New Exception("Please select an Employee")
            Dim oSuccession As Business.Succession = New Business.Succession
            oSuccession.EmployeeID = _oEmployee.EmployeeID
            Dim oSuccessionView As New SuccessionView(oSuccession)
            oSuccessionView.ShowDialog()
            oSuccessionView.Dispose()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Warning", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    ''' <summary>
    ''' Each print method shows the wait cursor and generates the document, swallowing any error.
    ''' The cursor reset sits after the Try, so it runs even when generation fails.
    ''' </summary>
    Private Sub PrintEmploymentLetter()
        Me.Cursor = Cursors.WaitCursor
        Try
            Dim v As New EmployeeOfferDocument(_oEmployee)
            v.Generate()
        Catch ex As Exception
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Same pattern, generating through EmployeeSummaryLauncher for the stored employee.
    ''' </summary>
    Private Sub PrintSeparationLetter()

        Me.Cursor = Cursors.WaitCursor
        Try
            Dim v As New EmployeeSummaryLauncher(_oEmployee)
            v.Generate()
        Catch ex As Exception
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Same pattern, generating an ApplicantOfferDocument for the stored applicant.
    ''' </summary>
    Private Sub PrintOfferLetter()
        Me.Cursor = Cursors.WaitCursor
        Try
            Dim v As New ApplicantOfferDocument(_oApplicant)
            v.Generate()
        Catch ex As Exception
        End Try
        Me.Cursor = Cursors.Default
    End Sub


    ''' <summary>
    ''' Applies the same selection rules as AfterSelect, then opens the person's form modally.
    ''' SetContextMenu(True) runs only after the dialog closes.
    ''' </summary>
    Private Sub OpenPerson()
        Me.Cursor = Cursors.WaitCursor
        Try
            Dim oChildView As RecordFormBase = Nothing
            If tvPeople.SelectedNode.Tag Is Nothing Then
                SetContextMenu(False)
                ' Exit Sub skips the cursor reset at the end, so the cursor is restored here.
                Me.Cursor = Cursors.Default
                Exit Sub
            Else
                If TypeOf tvPeople.SelectedNode.Tag Is Employee Then
                    _oApplicant = Nothing
                    _oEmployee = CType(tvPeople.SelectedNode.Tag, Employee)
                    oChildView = New EmployeeForm(_oEmployee)
                ElseIf TypeOf tvPeople.SelectedNode.Tag Is Applicant Then
                    _oEmployee = Nothing
                    _oApplicant = CType(tvPeople.SelectedNode.Tag, Applicant)
                    oChildView = New ApplicantForm(_oApplicant)
                End If
                oChildView.ShowDialog()
                oChildView.Dispose()
                SetContextMenu(True)
            End If
        Catch ex As Exception
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Refresh runs the full LoadPeopleBar sequence, including detaching and reattaching the tree
    ''' handlers, unlike the public RefreshPeople.
    ''' </summary>
    Private Sub cmiRefresh_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmiRefresh.Click
        Try
            LoadPeopleBar()
        Catch ex As Exception
        End Try

    End Sub

#End Region


End Class
