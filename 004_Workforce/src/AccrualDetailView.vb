' Edits one accrual record in a panel-based form and shows the allowed, taken and balance figures
' for the chosen employee and account. Loading wires the accrual-changed and validating handlers,
' the general navigation button and resizing. InitializeView calls the changed handler, which
' rebinds every editor control on each panel to Accrual and then recomputes the balance.
' Validation copies editor values back into Accrual, using the first account or employee when none
' is selected. The combo handlers cache the selected employee and account in two fields, and the
' balance figures are only computed once both are set.
Imports Framework.Gui
Imports Common.Business
Imports Common

Partial Friend NotInheritable Class AccrualDetailView

    ''' <summary>
    ''' Set only by the SelectedValueChanged handlers; InitBalance returns early while either this
    ''' or _Account is Nothing.
    ''' </summary>
    Private _Employee As Common.Business.Employee
    Private _Account As Common.Business.Account

    Public Sub New()
        InitializeComponent()
        ' Event wiring waits for Load, so AccrualChanged and AccrualValidating have no handlers
        ' here until the form first loads.
        AddHandler Me.Load, AddressOf AccrualGeneralView_Load
    End Sub

    Private Sub AccrualGeneralView_Load(ByVal sender As Object, ByVal e As System.EventArgs)
        InitializeForm()
    End Sub

    Private Sub AccrualGeneralView_Resize(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Keeps the panel manager 170 pixels narrower than the view; for example, a 900-wide view
        ' gives a 730-wide panel manager.
        PanelManager1.Width = Me.Width - 170
    End Sub

    Public Overrides Sub InitializeView()
        ' Both arguments can be Nothing because the handler reads neither and binds to the current
        ' Accrual.
        AccrualGeneralView_AccrualChanged(Nothing, Nothing)
    End Sub

    Private Sub InitializeForm()
        AddHandler AccrualChanged, New Common.AccrualEventHandler(AddressOf AccrualGeneralView_AccrualChanged)
        AddHandler AccrualValidating, New EventHandler(Of System.ComponentModel.CancelEventArgs)(AddressOf AccrualGeneralView_AccrualValidating)

        AddHandler navGeneral.Click, AddressOf navGeneral_Click

        AddHandler Me.Resize, AddressOf AccrualGeneralView_Resize
    End Sub

    Private Sub AccrualGeneralView_AccrualChanged(ByVal sender As Object, ByVal e As Common.AccrualEventArgs)
        If DesignMode Then Return

        For intPanel As Integer = 0 To PanelManager1.Panels.Count - 1
            Dim pnlAccrual As ManagedPanel = CType(PanelManager1.Panels.Item(intPanel), ManagedPanel)
            For intControl As Integer = 0 To pnlAccrual.Controls.Count - 1
                Dim ctlControl As Control = pnlAccrual.Controls(intControl)
                Try
                    ' A control that does not implement IEditorControl throws on this cast, and
                    ' the empty catch passes over it, so labels and other plain controls on a
                    ' panel are skipped.
                    CType(ctlControl, IEditorControl).Databind(Accrual)
                Catch ex As Exception
                End Try
            Next
        Next

        InitBalance()
    End Sub

    Private Sub AccrualGeneralView_AccrualValidating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        Try
            Dim intAccountID As Integer = AccrualAccountIDEditor1.SelectedValue
            Dim intEmployeeID As Integer = AccrualEmployeeIDEditor1.SelectedValue

            ' A selected value of 0 or below counts as no choice; for example, AccountID 0 becomes
            ' the first account's ID, or stays 0 if that lookup fails.
            If intAccountID <= 0 Then
                intAccountID = GetDefaultAccountID()
            End If

            If intEmployeeID <= 0 Then
                intEmployeeID = GetDefaultEmployeeID()
            End If

            Accrual.AccountID = intAccountID
            Accrual.EmployeeID = intEmployeeID
            Accrual.Comment = AccrualCommentEditor1.Text

            ' Only a record with no ID yet gets a creation stamp; an existing record keeps its
            ' stamp.
            If Accrual.AccrualID <= 0 Then
                Accrual.DateStamp = Now()
            End If

            Accrual.EndDate = AccrualEndDateEditor1.Value
            Accrual.StartDate = AccrualStartDateEditor1.Value
            ' A value CDbl cannot convert throws here, and the catch below cancels validation.
            Accrual.Taken = CDbl(AccrualTakenEditor1.Value)

            InitBalance()

        Catch ex As Exception
            ' Cancelling blocks acceptance of the edit, but any Accrual properties assigned before
            ' the failing line keep their new values.
            e.Cancel = True
        End Try
    End Sub

    Private Function GetDefaultAccountID() As Integer
        ' Stays 0 when the account list is empty or the call throws, since indexing an empty list
        ' raises and the catch leaves this value.
        GetDefaultAccountID = 0
        Dim facade As New Database.AccountFacade
        Try
            GetDefaultAccountID = facade.GetAllAccounts(0).AccountID
        Catch ex As Exception
        End Try
    End Function

    Private Function GetDefaultEmployeeID() As Integer
        ' Stays 0 on an empty employee list or a failed call, the same way as the account default.
        GetDefaultEmployeeID = 0
        Dim facade As New Database.EmployeeFacade
        Try
            GetDefaultEmployeeID = facade.GetAllEmployees(0).EmployeeID
        Catch ex As Exception
        End Try
    End Function


    Private Sub navGeneral_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        navGeneral.Checked = True
        PanelManager1.SelectedPanel = pnlGeneral
    End Sub


    Private Sub AccrualEmployeeIDButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles AccrualEmployeeIDEditor1.AddNewItemClicked
        Cursor = Cursors.WaitCursor
        Try
            Dim frmEmployee As EmployeeForm = New EmployeeForm
            frmEmployee.ShowDialog()
            frmEmployee.Dispose()

            ' Rebinding after the modal form closes lets an employee added there appear in the
            ' editor's list.
            AccrualEmployeeIDEditor1.DataBind(Accrual)
        Catch ex As Exception
        End Try
        Cursor = Cursors.Default
    End Sub


    Private Sub AccrualEmployeeIDValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles AccrualEmployeeIDEditor1.SelectedValueChanged
        Try
            ' The sender must be a ComboBox whose item is an Employee; anything else leaves
            ' _Employee unchanged.
            Dim objCombo As ComboBox = CType(sender, ComboBox)
            If TypeOf (objCombo.SelectedItem) Is Common.Business.Employee Then
                _Employee = CType(objCombo.SelectedItem, Common.Business.Employee)
                InitBalance()
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub AccrualAccountIDButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles AccrualAccountIDEditor1.AddNewItemClicked
        Cursor = Cursors.WaitCursor
        Try
            Dim frmAccounts As AccountForm = New AccountForm
            frmAccounts.ShowDialog()
            frmAccounts.Dispose()

            ' Rebinding after the modal form closes lets an account added there appear in the
            ' editor's list.
            AccrualAccountIDEditor1.DataBind(Accrual)
        Catch ex As Exception
        End Try
        Cursor = Cursors.Default
    End Sub

    Private Sub AccrualAccountIDValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles AccrualAccountIDEditor1.SelectedValueChanged
        Try
            Dim objCombo As ComboBox = CType(sender, ComboBox)
            If TypeOf (objCombo.SelectedItem) Is Common.Business.Account Then
                _Account = CType(objCombo.SelectedItem, Common.Business.Account)
                InitBalance()
            End If
        Catch ex As Exception
        End Try
    End Sub


    Private Sub InitBalance()

        Try
            If _Employee Is Nothing Then Return
            If _Account Is Nothing Then Return
            ' The labels are zeroed before the lookup, so a failed lookup shows zeros instead of
            ' the previous pair's figures.
            labAllowed.Text = CStr(0)
            labBalance.Text = CStr(0)
            labTaken.Text = CStr(0)
            ' Resetting to black clears a red color left by an earlier negative balance.
            labBalance.ForeColor = Color.Black

            Dim facade As New Database.AnnualFacade
            ' The lookup takes the first annual row for this employee and account. When none
            ' exists, indexing throws, the catch ends the update, and allowed, taken and balance
            ' keep the zeros set just above.
            Dim annual As Common.Business.Annual = facade.GetAnnualListWhere(Database.Columns.Annual.EmployeeIDColumn & "=" & _Employee.EmployeeID.ToString & " AND " & Database.Columns.Annual.AccountIDColumn & "=" & _Account.AccountID.ToString)(0)

            Dim Allowed As Double = annual.Value
            Dim Taken As Double = 0.0
            Dim Balance As Double = 0.0

            ' Taken is summed from all of the employee's accruals on this account; for example,
            ' allowed 20 with accruals of 8 and 15 gives taken 23.00 and balance -3.00, shown in
            ' red.
            For Each a As Common.Business.Accrual In _Employee.Accruals
                If a.AccountID = _Account.AccountID Then Taken = Taken + a.Taken
            Next

            Balance = Allowed - Taken
            labAllowed.Text = String.Format("{0:f2}", Allowed)
            labTaken.Text = String.Format("{0:f2}", Taken)
            labBalance.Text = String.Format("{0:f2}", Balance)
            If Balance < 0 Then labBalance.ForeColor = Color.Red
        Catch ex As Exception

        End Try
    End Sub

    Public Overrides Sub Export()
        Try
            Dim exporter As New ReportDocument
            ' Export and Print both feed the accrual's string form to the report as its source.
            exporter.SetSource(Accrual.ToString)
            exporter.Normalize()
        Catch ex As Exception
        End Try
    End Sub

    Public Overrides Sub Print()
        Try
            Dim exporter As New ReportDocument
            exporter.SetSource(Accrual.ToString)
            exporter.PrintReport()
        Catch ex As Exception
        End Try
    End Sub

    Public Overrides Sub Refresh()
        ' The notification carries the current Accrual.
        NotifyChange(Me, New ChangeEventArgs(New Common.AccrualEventArgs(Accrual)))
    End Sub

    Public Overrides Sub Delete()
        Try
            MyBase.Delete()
        Catch ex As Exception
            ' Unlike the other commands, a failed delete is reported to the user with the
            ' exception message.
            MessageBox.Show(ex.Message)

        End Try
    End Sub

#Region "Edit Controls"
    Public Overrides Sub Cut()
        Try
            ' When the active control does not implement IEditControl, the cast throws and Cut
            ' does nothing; Copy and Paste below behave the same way.
            CType(ActiveControl, IEditControl).Cut()

        Catch ex As Exception
        End Try
    End Sub

    Public Overrides Sub Copy()
        Try
            CType(ActiveControl, IEditControl).Copy()

        Catch ex As Exception
        End Try
    End Sub

    Public Overrides Sub Paste()
        Try
            CType(ActiveControl, IEditControl).Paste()
        Catch ex As Exception
        End Try
    End Sub
#End Region

End Class
