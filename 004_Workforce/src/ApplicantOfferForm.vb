''' <summary>
''' Collects the terms of an applicant's offer letter: position, supervisor, location, salary,
''' mileage rate and start date. Choosing a position with a base salary puts that salary in the
''' salary box. The caller reads the controls after OK.
''' </summary>
Friend NotInheritable Class ApplicantOfferForm

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Private Sub ApplicantOfferForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            LoadPositions()
            LoadSupervisors()
            LoadLocations()
            dtpStartDate.Value = Now.Date
        Catch ex As Exception
        End Try
    End Sub

    Private Sub LoadPositions()
        Dim t As New Database.PositionFacade
        cboPosition.DataSource = t.GetAllPositions
        cboPosition.DisplayMember = Database.Columns.Position.Name
        cboPosition.ValueMember = Database.Columns.Position.PositionID
    End Sub

    Private Sub LoadSupervisors()
        Dim t As New Database.EmployeeFacade
        cboSupervisor.DataSource = t.GetAllEmployees
        cboSupervisor.DisplayMember = Database.Columns.Employee.Name
        cboSupervisor.ValueMember = Database.Columns.Employee.EmployeeID
    End Sub

    Private Sub LoadLocations()
        Dim t As New Database.LocationFacade
        cboLocation.DataSource = t.GetAllLocations
        cboLocation.DisplayMember = Database.Columns.Location.Name
        cboLocation.ValueMember = Database.Columns.Location.LocationID
    End Sub

    Private Sub ChangeSalary(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPosition.SelectedValueChanged
        Try
            If cboPosition.SelectedItem Is Nothing Then Exit Sub
            Dim t As Common.Business.Position = CType(cboPosition.SelectedItem, Common.Business.Position)
            ' A zero or negative base salary leaves the entered salary unchanged.
            If t.BaseSalary <= 0 Then Exit Sub
            numSalary.Value = CDec(t.BaseSalary)
        Catch ex As Exception
        End Try
    End Sub

End Class
