' Shows and edits a single user record. On load it wires its handlers. Whenever the user changes,
' it binds every editor control on the content manager's panels to the user and reloads two lists
' filtered by that user's ID. Before a save, the validating handler copies the permission, role,
' disabled flag and name from the editors back onto the user, using the first permission or role
' from the database when none is selected. Three navigation items switch the visible panel, and
' the remaining overrides act on the user object or on the active control.
#Region " Class "

Friend NotInheritable Class UserDetailView
    Inherits Framework.Gui.UserBaseView

#Region " Constructors "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Only Load is wired here; UserChanged, Resize and the navigation handlers are attached
        ' later in SetListeners, so those events are not handled before the view loads.
        AddHandler Me.Load, AddressOf UserDetailView_Load
    End Sub

#End Region

    Private Sub UserDetailView_Load(ByVal sender As Object, ByVal e As System.EventArgs)
        SetWidth()
        SetListeners()
    End Sub

    Private Sub UserDetailView_Resize(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Keeps the content area 170 pixels narrower than the view; for example, a width of 800
        ' gives 630.
        Me.ContentManager.Width = Me.Width - 170
    End Sub

#Region " Method Overrides "

    Private Sub SetWidth()

    End Sub

    Public Overrides Sub InitializeView()

        ' Reuses the change handler to do the first binding. The handler reads Me.User rather than
        ' its arguments, so passing Nothing is enough.
        Me.UserDetailView_UserChanged(Nothing, Nothing)

    End Sub

#End Region

#Region " Gui "

    Private Sub SetListeners()
        AddHandler Me.UserChanged, AddressOf UserDetailView_UserChanged
        AddHandler Me.UserValidating, AddressOf UserDetailView_UserValidating
        AddHandler Me.GeneralNavItem.Click, AddressOf GeneralNavItem_Click
        AddHandler Me.LoginNavItem.Click, AddressOf LoginNavItem_Click
        AddHandler Me.LogNavItem.Click, AddressOf LogNavItem_Click
        AddHandler Me.Resize, AddressOf UserDetailView_Resize
    End Sub

#Region " Master Detail "

    Private Sub UserDetailView_UserChanged(ByVal sender As Object, ByVal e As Common.UserEventArgs)
        If Me.DesignMode Then
            Exit Sub
        End If

        'Databinds all of the controls contained in the managed collection
        For panelIndex As Integer = 0 To Me.ContentManager.Panels.Count - 1
            ' This cast is outside the Try, so a panel that is not a ManagedPanel stops the whole
            ' binding pass.
            Dim pnl As Common.ManagedPanel = DirectCast(Me.ContentManager.Panels(panelIndex), Common.ManagedPanel)
            For controlIndex As Integer = 0 To CType(pnl, Control).Controls.Count - 1
                Dim ctl As Control = CType(pnl, Control).Controls(controlIndex)
                ' The Try is per control, so one failing editor shows a message and binding
                ' continues with the rest.
                Try
                    ' Controls that are not editors are skipped.
                    Dim editor As Framework.Gui.IEditorControl = TryCast(ctl, Framework.Gui.IEditorControl)
                    If editor IsNot Nothing Then editor.Databind(User)
                Catch ex As Exception
                    MessageBox.Show(ex.Message)

                End Try
            Next
        Next

        ' The filter is built as text; for example, user ID 42 gives "UserID=42" for both lists.
        Me.LoginList.Reload("UserID=" & Me.User.UserID.ToString)
        Me.LogList.Reload("UserID=" & Me.User.UserID.ToString)
    End Sub

    ' Validates the user object on the form
    Private Sub UserDetailView_UserValidating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)

        ' Any exception while copying values cancels the validating event, so the save does not go
        ' ahead.
        Try

            'retreives the user selected id
            Dim permitem As Integer = Me.UserPermissionEditor.SelectedValue
            Dim rolitem As Integer = Me.UserRoleEditor.SelectedValue

            'this checks if the user has a valid permission/role set
            'if not it is set to a default
            If permitem <= 0 Then
                permitem = Me.GetDefaultPermissionId
            End If
            If rolitem <= 0 Then
                rolitem = Me.GetDefaultRoleId
            End If

            'sets the user object to the selected id of the permission/role
            Me.User.PermissionID = permitem
            Me.User.RoleID = rolitem

            'sets timestamp of the user
            If Me.User.UserID <= 0 Then
                Me.User.DateStamp = Now
            End If

            Me.User.IsDisabled = Me.UserIsDisabledEditor.Checked

            Me.User.Name = Me.UserNameEditor.Text

        Catch ex As Exception
            e.Cancel = True

        End Try
    End Sub

#End Region

    Private Function GetDefaultPermissionId() As Integer
        Dim pid As Integer

        'Gets the default id for permission
        'this will retreive the first in the list
        Dim permcontroller As New Database.PermissionFacade
        ' Failures are swallowed, including an empty list at index 0, so pid stays 0.
        Try
            pid = permcontroller.GetAllPermissions()(0).PermissionID
        Catch ex As Exception

        End Try

        Return pid
    End Function

    Private Function GetDefaultRoleId() As Integer
        Dim rid As Integer

        'Gets the default id for role
        'this will retreive the first in the list
        Dim roleFacade As New Database.RoleFacade
        Try
            ' As with permissions, any failure leaves rid at 0.
            rid = roleFacade.GetAllRoles()(0).RoleID
        Catch ex As Exception

        End Try

        Return rid
    End Function

    Private Sub GeneralNavItem_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Each navigation handler checks its own item, clears the other two and then selects its
        ' panel, so one item stays checked.
        Me.GeneralNavItem.Checked = True
        Me.LoginNavItem.Checked = False
        Me.LogNavItem.Checked = False
        Me.ContentManager.SelectedPanel = Me.GeneralPanel
    End Sub

    Private Sub LoginNavItem_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.LoginNavItem.Checked = True
        Me.GeneralNavItem.Checked = False
        Me.LogNavItem.Checked = False
        Me.ContentManager.SelectedPanel = Me.LoginPanel
    End Sub

    Private Sub LogNavItem_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.LogNavItem.Checked = True
        Me.GeneralNavItem.Checked = False
        Me.LoginNavItem.Checked = False
        Me.ContentManager.SelectedPanel = Me.LogPanel
    End Sub

#End Region

#Region " "

    Public Overrides Sub Export()
        Try
            Dim r As New ReportDocument
            ' The report is built from the user's ToString text.
            r.SetSource(Me.User.ToString)

            r.Normalize()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    Public Overrides Sub Print()
        Try
            Dim r As New ReportDocument
            r.SetSource(Me.User.ToString)

            r.PrintReport()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
#End Region

#Region " Public Interface "

    Public Overrides Sub Refresh()
        ' Rather than rebinding directly, Refresh raises a change notification that carries the
        ' current user.
        Me.NotifyChange(Me, New Framework.Gui.ChangeEventArgs(New Common.UserEventArgs(Me.User)))
    End Sub

    Public Overrides Sub Delete()
        Try

            ' Deletion is refused for user ID 1. The message is shown as a warning and
            ' MyBase.Delete is not called.
            If Me.User.UserID = 1 Then
                Throw New Exception("Cannot Delete the Admin User")
            End If

            ' This is reached only for IDs other than 1. Errors from the base delete are also
            ' shown as a warning.
            MyBase.Delete()

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Information", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    Public Overrides Sub Cut()
        Try
            ' If the active control is not an IEditControl, the cast fails silently and Cut does
            ' nothing.
            DirectCast(Me.ActiveControl, Common.IEditControl).Cut()
        Catch ex As Exception

        End Try

    End Sub

    Public Overrides Sub Copy()
        Try
            ' Same pattern as Cut: an incompatible or missing active control is ignored.
            DirectCast(Me.ActiveControl, Common.IEditControl).Copy()
        Catch ex As Exception

        End Try

    End Sub

    Public Overrides Sub Paste()

        Try
            ' Same pattern as Cut: an incompatible or missing active control is ignored.
            DirectCast(Me.ActiveControl, Common.IEditControl).Paste()
        Catch ex As Exception

        End Try

    End Sub

#End Region

End Class

#End Region
