' Edits an employee in a dialog: it fills the position, supervisor and location lists from
' database facades and presets the month and year fields from today's date. It also copies a
' position's base salary into the salary field when a position is chosen. The Load handler queues
' the list fills with BeginInvoke, so they run later on the UI thread. DoEvents calls let queued
' work and repaints run while Load continues.
Imports Common.Base

Friend NotInheritable Class EmployeeEditForm
    ''' <summary>
    ''' Employee whose position and supervisor are preselected; when Nothing, the lists keep their
    ''' default selection.
    ''' </summary>
    Dim _employee As Common.Business.Employee
    Sub New(ByVal employee As Common.Business.Employee)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        _employee = employee
    End Sub
    Private Sub EmployeeEditForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' BeginInvoke posts LoadPositions to the form's message queue instead of running it
            ' inline, so Load does not block on the database call at this point.
            cboPosition.BeginInvoke(New RefreshHandler(AddressOf LoadPositions))
            Me.Refresh()
            Application.DoEvents()
            cboSuper.BeginInvoke(New RefreshHandler(AddressOf LoadSupervisor))
            cboLocation.BeginInvoke(New RefreshHandler(AddressOf LoadLocations))
            SetDates()
            SetEvents()
            Me.Refresh()
            Application.DoEvents()
            Me.BringToFront()
        Catch ex As Exception
        End Try
    End Sub
    Private Sub LoadPositions()
        Dim t As New Database.PositionFacade
        cboPosition.DataSource = t.GetAllPositions
        cboPosition.DisplayMember = Database.Columns.Position.Name
        cboPosition.ValueMember = Database.Columns.Position.PositionID
        If Not _employee Is Nothing Then
            ' SelectedValue is matched against the PositionID column set as ValueMember just
            ' above.
            cboPosition.SelectedValue = _employee.PositionID
        End If
    End Sub
    Private Sub LoadSupervisor()
        Dim t As New Database.EmployeeFacade
        ' Builds a filter such as "StatusID<>n", so employees with the Resigned status are left
        ' out of the supervisor list.
        Dim facadeCriteria As String = Database.Columns.Employee.StatusID & "<>" & StatusLookup.GetStatusIdByName("Resigned").ToString
        cboSuper.DataSource = t.GetEmployeeListWhere(facadeCriteria)
        cboSuper.DisplayMember = Database.Columns.Employee.Name
        cboSuper.ValueMember = Database.Columns.Employee.EmployeeID
        If Not _employee Is Nothing Then
            cboSuper.SelectedValue = _employee.SupervisorEmployeeID
        End If
    End Sub
    Private Sub LoadLocations()
        Dim t As New Database.LocationFacade
        cboLocation.DataSource = t.GetAllLocations
        cboLocation.DisplayMember = Database.Columns.Location.Name
        cboLocation.ValueMember = Database.Columns.Location.LocationID
    End Sub
    Private Sub SetDates()
        Try
            ' The three month fields show the current month and the next two, e.g. a form opened
            ' in November shows November, December and January.
            updMonth1.Text = String.Format(Constant.FormatLongDate, Now)
            updMonth2.Text = String.Format(Constant.FormatLongDate, Now.AddMonths(1))
            updMonth3.Text = String.Format(Constant.FormatLongDate, Now.AddMonths(2))
            numYear1.Value = Now.Year
            numYear2.Value = Now.Year
            numYear3.Value = Now.Year
            numYearEligible.Value = Now.Year
        Catch ex As Exception
        End Try
    End Sub
    Private Sub SetEvents()
        AddHandler cboPosition.SelectedValueChanged, AddressOf CallChangeSalary
    End Sub
    Private Sub CallSaveEmployee(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Try
            Me.Hide()
            ' The OK result tells the code that showed the dialog that Save was chosen.
            Me.DialogResult = Windows.Forms.DialogResult.OK
        Catch ex As Exception
        End Try
    End Sub
    Private Sub CallChangeSalary(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPosition.SelectedValueChanged
        Try
            If cboPosition.SelectedItem Is Nothing Then Exit Sub
            ' If the item is not a Position, the cast throws and the empty Catch ignores it.
            Dim t As Common.Business.Position = CType(cboPosition.SelectedItem, Common.Business.Position)
            ' A zero or negative base salary keeps whatever salary is already entered.
            If t.BaseSalary <= 0 Then Exit Sub
            numSalary.Value = CDec(t.BaseSalary)
        Catch ex As Exception
        End Try
    End Sub
    Private Sub chkIncentive_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkIncentive.Click
        ' The bonus and eligibility year can only be edited while the incentive box is checked.
        numYearEligible.Enabled = chkIncentive.Checked
        numBonus.Enabled = chkIncentive.Checked
    End Sub
    Private Sub chkSignOn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSignOn.Click
        numSignOn.Enabled = chkSignOn.Checked
    End Sub
    ''' <summary>
    ''' Parameterless signature matching the Load methods so they can be passed to BeginInvoke.
    ''' </summary>
    Private Delegate Sub RefreshHandler()
End Class
