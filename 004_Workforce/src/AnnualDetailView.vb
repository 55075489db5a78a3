' Edits one Annual record through editor controls held in the panels of MainPanelManager. The
' constructor hooks only Load; the annual-changed, validating, navigation-click and resize
' handlers are attached when Load runs. When the annual changes, every IEditorControl child of
' each managed panel is rebound to MyBase.Annual. On validation, the account, employee, residual
' and value editors are copied back into Annual, and account and employee fall back to the first
' stored record. Print, export, delete and clipboard commands act on the same Annual or on the
' active control, and their errors are either shown in a message box or swallowed.
Imports System.ComponentModel

Friend NotInheritable Class AnnualDetailView
    Inherits Framework.Gui.AnnualBaseView

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        AddHandler MyBase.Load, AddressOf MyClass_Load
    End Sub

#End Region

    Public Overrides Sub InitializeView()
        ' MyClass_Change ignores its arguments, so passing Nothing simply binds every editor to
        ' the current Annual right away.
        MyClass_Change(Nothing, Nothing)
    End Sub


#Region " Event Handlers "

    Private Sub MyClass_Wire()
        AddHandler AnnualChanged, AddressOf MyClass_Change
        AddHandler AnnualValidating, AddressOf MyClass_Validating
        AddHandler GeneralNavItem.Click, AddressOf navGeneral_Click
        AddHandler MyBase.Resize, AddressOf MyClass_Resize
    End Sub

    Private Sub MyClass_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)
        MyClass_Wire()
    End Sub

    Private Sub MyClass_Resize(ByVal sender As Object, ByVal e As EventArgs)
        ' The panel keeps a fixed 170-pixel margin, so an 800-wide view gives a 630-wide panel.
        Me.MainPanelManager.Width = Me.Width - 170
    End Sub

    Private Sub MyClass_Change(ByVal sender As Object, ByVal e As Common.AnnualEventArgs)
        ' In design mode no binding is attempted.
        If MyBase.DesignMode Then Exit Sub
        For i As Integer = 0 To MainPanelManager.Panels.Count - 1
            Dim panel As Common.ManagedPanel = CType(MainPanelManager.Panels(i), Common.ManagedPanel)

            ' Every child control is bound; one that is not an editor control is skipped.
            For x As Integer = 0 To panel.Controls.Count - 1
                Dim control As System.Windows.Forms.Control = panel.Controls(x)
                ' The try sits inside the loop, so a control that fails to bind shows its message
                ' and the remaining controls are still bound.
                Try
                    Dim editor As Framework.Gui.IEditorControl = TryCast(control, Framework.Gui.IEditorControl)
                    If editor IsNot Nothing Then editor.DataBind(MyBase.Annual)
                Catch ex As Exception
                    MessageBox.Show(ex.Message)
                End Try
            Next
        Next
    End Sub

    Private Sub MyClass_Validating(ByVal sender As Object, ByVal e As CancelEventArgs)
        Try
            ' A SelectedValue that cannot convert to Integer throws here, and the catch below
            ' cancels validation.
            Dim accountid As Integer = CType(AccountIdEditor, Common.XPComboLabel).SelectedValue
            Dim employeeid As Integer = CType(EmployeeIdEditor, Common.XPComboLabel).SelectedValue

            ' Zero or a negative value means nothing is selected; if the default lookup also
            ' fails, 0 is stored.
            If accountid <= 0 Then
                accountid = DefaultAccount()
            End If
            If employeeid <= 0 Then
                employeeid = DefaultEmployee()
            End If

            Annual.AccountID = accountid
            Annual.EmployeeID = employeeid
            ' Only a new record (AnnualID zero or less) gets a date stamp, so an existing record
            ' keeps its original one.
            If Annual.AnnualID <= 0 Then Annual.DateStamp = Now
            Annual.Residual = CType(ResidualEditor, Common.XPNumericLabel).Value
            Annual.Value = CType(ValueEditor, Common.XPNumericLabel).Value

        Catch ex As Exception
            ' Fields assigned before the failure keep their new values; for example, AccountID
            ' stays set if the residual cast throws.
            e.Cancel = True
        End Try
    End Sub

    Private Function DefaultAccount() As Integer
        Dim result As Integer
        Dim db As New Database.AccountFacade
        Try
            ' With an empty list or a failed query, the swallowed exception leaves result at 0.
            result = db.GetAllAccounts()(0).AccountID
        Catch ex As Exception
        End Try
        Return result
    End Function

    Private Function DefaultEmployee() As Integer
        Dim result As Integer
        Dim db As New Database.EmployeeFacade
        Try
            ' With an empty list or a failed query, result stays 0, the same as in DefaultAccount.
            result = db.GetAllEmployees()(0).EmployeeID
        Catch ex As Exception
        End Try
        Return result
    End Function

    Private Sub navGeneral_Click(ByVal sender As Object, ByVal e As EventArgs)
        GeneralNavItem.Checked = True
        MainPanelManager.SelectedPanel = GeneralPanel
    End Sub


#End Region

#Region " Methods "

    Public Overrides Sub Export()
        Try
            Dim report As New ReportDocument
            ' The report source is the Annual's string form; Print builds its report the same way.
            report.SetSource(Annual.ToString)
            report.Normalize()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Public Overrides Sub Print()
        Try
            Dim report As New ReportDocument
            report.SetSource(Annual.ToString)
            report.PrintReport()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Public Overrides Sub Refresh()
        NotifyChange(Me, New Framework.Gui.ChangeEventArgs(New Common.AnnualEventArgs(Annual)))
    End Sub

#End Region

#Region " Command Handlers "

    Public Overrides Sub Delete()
        Try
            MyBase.Delete()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Public Overrides Sub Cut()
        Try
            ' If the active control is not an IEditControl, the cast throws and the command
            ' silently does nothing; Copy and Paste behave the same.
            CType(ActiveControl, Common.IEditControl).Cut()
        Catch ex As Exception
        End Try
    End Sub

    Public Overrides Sub Copy()
        Try
            CType(ActiveControl, Common.IEditControl).Copy()
        Catch ex As Exception
        End Try
    End Sub

    Public Overrides Sub Paste()
        Try
            CType(ActiveControl, Common.IEditControl).Paste()
        Catch ex As Exception
        End Try
    End Sub

#End Region

    Private Sub AddAccount(ByVal sender As Object, ByVal e As EventArgs) Handles AccountIdEditor.AddNewItemClicked
        Me.Cursor = Cursors.WaitCursor
        Try
            Dim frm As New AccountForm
            frm.ShowDialog()
            ' A form shown with ShowDialog is not disposed on close, so it is disposed explicitly
            ' here.
            frm.Dispose()
            ' Rebinding after the dialog lets the combo pick up an account added there; the cursor
            ' reset sits outside the try, so it runs even on failure.
            AccountIdEditor.DataBind(Annual)
        Catch ex As Exception

        End Try
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub AddEmployee(ByVal sender As Object, ByVal e As EventArgs) Handles EmployeeIdEditor.AddNewItemClicked
        Me.Cursor = Cursors.WaitCursor
        Try
            Dim frm As New EmployeeForm
            frm.ShowDialog()
            frm.Dispose()
            ' Rebinding after the dialog lets the combo pick up an employee added there.
            EmployeeIdEditor.DataBind(Annual)
        Catch ex As Exception

        End Try
        Me.Cursor = Cursors.Default
    End Sub

End Class
