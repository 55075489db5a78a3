' Shows one Account across several panels and keeps the account and its editors in step. On load,
' and whenever the base view reports an account change, Databind pushes Account into every editor
' in each managed panel and reloads the accrual and annual lists filtered to that account's ID.
' When the base view validates the account, Saving copies the editor values back into Account. The
' navigation items switch the visible panel, and the edit commands go to whichever control has
' focus.
Imports Framework.Gui

Partial Class AccountDetailView

    Private Sub AccountView_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Style()

        Databind()
    End Sub

    Private Sub PanelManagerView_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Keeps the panel manager 170 pixels narrower than the view on every resize.
        PanelManagerView.Width = Me.Width - 170
    End Sub

    Private Sub Style()

    End Sub

    Public Overrides Sub InitializeView()
        ' Reuses the AccountChanged handler with no sender or arguments, so initializing the view
        ' simply rebinds everything.
        Me_Changed(Nothing, Nothing)
    End Sub

    Private Sub Me_Changed(ByVal sender As Object, ByVal e As Common.AccountEventArgs) Handles MyBase.AccountChanged
        Databind()
    End Sub

    Private Sub Databind()
        If Not Me.DesignMode Then
            For i As Integer = 0 To PanelManagerView.Panels.Count - 1
                Dim panel As Common.ManagedPanel = CType(PanelManagerView.Panels(i), Common.ManagedPanel)
                For j As Integer = 0 To panel.Controls.Count - 1
                    Dim ctl As System.Windows.Forms.Control = panel.Controls(j)
                    Try
                        ' A control that isn't an IEditorControl, or whose Databind throws, is
                        ' skipped and the loop goes on to the next control.
                        CType(ctl, Framework.Gui.IEditorControl).Databind(Account)
                    Catch ex As Exception

                    End Try
                Next
            Next
            ' The filter is built from the current ID, so AccountID 42 gives "AccountID=42".
            AccrualListPane.Reload("AccountID=" & Account.AccountID.ToString)
            AnnualListPane.Reload("AccountID=" & Account.AccountID.ToString)
        End If
    End Sub

#Region " Saving "

    ''' <summary>
    ''' Copies the editor values into Account before validation completes. Cancel is set only when
    ''' an editor value cannot be read, which blocks the save.
    ''' </summary>
    Private Sub Saving(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.AccountValidating
        Try
            Dim at As Integer = AccountAccountTypeIDEditor1.SelectedValue
            ' A selection of zero or less counts as no choice and falls back to the first account
            ' type.
            If at <= 0 Then
                at = GetDefaultAccountType()
            End If

            Account.AccountTypeID = at
            Account.Active = AccountActiveEditor1.Checked
            ' Only a new account (ID of zero or less) gets a DateStamp, so an existing account
            ' keeps its creation stamp while LastModified changes on every save.
            If Me.Account.AccountID <= 0 Then Account.DateStamp = Now
            Account.IsValid = ValidEditor.Checked
            Account.LastModified = Now
            Account.Name = NameEditor.Text
            Account.Number = NumberEditor.Text
            Account.OpeningBalance = OpeningBalanceEditor.Value
        Catch ex As Exception
            e.Cancel = True

        End Try
    End Sub

    Private Function GetDefaultAccountType() As Integer
        Dim typeId As Integer
        Dim facade As New Database.AccountTypeFacade
        Try
            ' If the list is empty or the call fails, typeId stays 0 and the account type is saved
            ' as 0.
            typeId = facade.GetAllAccountTypes()(0).AccountTypeID
        Catch ex As Exception

        End Try
        Return typeId
    End Function

#End Region

#Region " Event Handlers "

    Private Sub GeneralNavItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles GeneralNavItem.Click
        ' Each navigation handler checks only its own item and shows the matching panel, so
        ' exactly one item appears selected.
        GeneralNavItem.Checked = True
        AccrualNavItem.Checked = False
        AnnualNavItem.Checked = False
        PanelManagerView.SelectedPanel = GeneralPanel
    End Sub

    Private Sub AccrualNavItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles AccrualNavItem.Click
        AccrualNavItem.Checked = True
        GeneralNavItem.Checked = False
        AnnualNavItem.Checked = False
        PanelManagerView.SelectedPanel = AccrualPanel
    End Sub

    Private Sub AnnualNavItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles AnnualNavItem.Click
        AnnualNavItem.Checked = True
        GeneralNavItem.Checked = False
        AccrualNavItem.Checked = False
        PanelManagerView.SelectedPanel = pnlAnnual
    End Sub

    Public Overrides Sub Export()
        Try
            Dim doc As New ReportDocument
            ' Export and Print both build a report from Account's string form, and any failure
            ' leaves the view unchanged.
            doc.SetSource(Account.ToString)
            doc.Normalize()
        Catch ex As Exception

        End Try
    End Sub

    Public Overrides Sub Print()
        Try
            Dim doc As New ReportDocument
            doc.SetSource(Account.ToString)
            doc.PrintReport()
        Catch ex As Exception

        End Try
    End Sub

    Public Overrides Sub Refresh()
        ' Wraps Account in AccountEventArgs inside ChangeEventArgs so that listeners of the base
        ' view's change notification receive this account.
        MyBase.NotifyChange(Me, New Framework.Gui.ChangeEventArgs(New Common.AccountEventArgs(Account)))
    End Sub

    Public Overrides Sub Delete()
        Try
            MyBase.Delete()
        Catch ex As Exception
            ' Shows the base delete's error text instead of letting the exception leave the view.
            MessageBox.Show(ex.Message)

        End Try
    End Sub

    Public Overrides Sub Cut()
        Try
            ' Cut, Copy and Paste act only when the focused control is an IEditControl; otherwise
            ' the cast fails and nothing happens.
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

End Class
