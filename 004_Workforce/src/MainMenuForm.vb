' Serves as a main menu that opens modal editing forms and reports table choices. The constructor
' builds the designer controls and then calls UpdateTaggedVisibility. On each resize, connector
' lines and arrows move to fixed offsets from their buttons. Five click handlers each open a
' dialog, wait for it to close and dispose of it, while four others pass a TableName to OnChanged
' in a ChangeEventArgs instead of opening anything.
Imports Framework.Gui

Partial Class MainMenuForm

#Region "Constructor "
    ''' <summary>
    ''' UpdateTaggedVisibility runs last because the controls it may touch exist only after
    ''' InitializeComponent has built them.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        '
        ' Add any initialization after the InitializeComponent() call.
        '
        UpdateTaggedVisibility()
    End Sub

#End Region

    Private Sub MainMenuForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    ''' <summary>
    ''' Each line is placed at a fixed offset from its button and each arrow from its line, so a
    ''' line must move before its arrow; with PositionButton at (100, 200), VertLinePosition lands
    ''' at (164, 257) and VertArrowPosition at (158, 312).
    ''' </summary>
    Private Sub MainMenuForm_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize

        Try
            Me.lineDepartment.Location = New Point(DepartmentButton.Location.X + 64, DepartmentButton.Location.Y + 59)
            Me.VertLinePosition.Location = New Point(PositionButton.Location.X + 64, PositionButton.Location.Y + 57)
            Me.VertArrowPosition.Location = New Point(VertLinePosition.Location.X - 6, VertLinePosition.Location.Y + 55)
            Me.HorzLinePosition.Location = New Point(PositionButton.Location.X + 143, PositionButton.Location.Y + 28)
            Me.HorzArrowPosition.Location = New Point(HorzLinePosition.Location.X + 64, HorzLinePosition.Location.Y - 6)
            Me.EmployeeLine.Location = New Point(EmployeeButton.Location.X + 140, EmployeeButton.Location.Y + 26)
            Me.EmployeeArrow.Location = New Point(EmployeeLine.Location.X + 62, EmployeeLine.Location.Y - 6)
        Catch eS As Exception
        End Try

    End Sub

    ''' <summary>
    ''' ShowDialog blocks until the applicant form closes, then Dispose frees it, and any exception
    ''' message appears in a message box; the department, position, employee and accrual handlers
    ''' below follow the same pattern.
    ''' </summary>
    Private Sub ApplicantButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ApplicantButton.Click
        Try
            Dim frApplicant As New ApplicantForm
            frApplicant.ShowDialog()
            frApplicant.Dispose()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub DepartmentButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DepartmentButton.Click
        Try
            Dim frDepartment As New DepartmentForm
            frDepartment.ShowDialog()
            frDepartment.Dispose()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub PositionButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PositionButton.Click
        Try
            Dim frPosition As New PositionForm
            frPosition.ShowDialog()
            frPosition.Dispose()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub EmployeeButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EmployeeButton.Click
        Try
            Dim frEmployee As New EmployeeForm
            frEmployee.ShowDialog()
            frEmployee.Dispose()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub btnAccrual_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAccrual.Click
        Try

            Dim form As New AccrualForm
            form.ShowDialog()
            form.Dispose()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub


    ''' <summary>
    ''' Passes the Applicants table name to OnChanged rather than opening a form; the employees,
    ''' departments and positions handlers below do the same with their own TableName values.
    ''' </summary>
    Private Sub ApplicantsButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ApplicantsButton.Click
        OnChanged(Me, New ChangeEventArgs(TableName.Applicants))
    End Sub


    Private Sub EmployeesButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EmployeesButton.Click
        OnChanged(Me, New ChangeEventArgs(TableName.Employees))
    End Sub


    Private Sub DepartmentsButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DepartmentsButton.Click
        OnChanged(Me, New ChangeEventArgs(TableName.Departments))
    End Sub

    Private Sub btnPositions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPositions.Click
        OnChanged(Me, New ChangeEventArgs(TableName.Positions))
    End Sub
End Class
