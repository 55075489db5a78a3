<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UserDetailView
    Inherits Framework.Gui.UserBaseView

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.Navigation = New DevComponents.DotNetBar.ItemPanel
        Me.GeneralNavItem = New DevComponents.DotNetBar.ButtonItem
        Me.LoginNavItem = New DevComponents.DotNetBar.ButtonItem
        Me.LogNavItem = New DevComponents.DotNetBar.ButtonItem
        Me.ContentManager = New Common.PanelManager
        Me.GeneralPanel = New Common.ManagedPanel
        Me.UserIsDisabledEditor = New Framework.Gui.Editors.UserIsDisabled
        Me.UserNameEditor = New Framework.Gui.Editors.UserName
        Me.UserPermissionEditor = New Framework.Gui.Editors.UserPermissionID
        Me.UserRoleEditor = New Framework.Gui.Editors.UserRoleID
        Me.LoginPanel = New Common.ManagedPanel
        Me.LoginList = New LoginListPane
        Me.LogPanel = New Common.ManagedPanel
        Me.LogList = New LogListPane
        Me.FocusProvider = New Common.XPFocusProvider(Me.components)
        Me.ContentManager.SuspendLayout()
        Me.GeneralPanel.SuspendLayout()
        Me.LoginPanel.SuspendLayout()
        Me.LogPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'Navigation
        '
        Me.Navigation.BackgroundStyle.BackColor = System.Drawing.Color.White
        Me.Navigation.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.Navigation.BackgroundStyle.BorderBottomWidth = 1
        Me.Navigation.BackgroundStyle.BorderColor = System.Drawing.Color.CornflowerBlue
        Me.Navigation.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.Navigation.BackgroundStyle.BorderLeftWidth = 1
        Me.Navigation.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.Navigation.BackgroundStyle.BorderRightWidth = 1
        Me.Navigation.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.Navigation.BackgroundStyle.BorderTopWidth = 1
        Me.Navigation.BackgroundStyle.PaddingBottom = 1
        Me.Navigation.BackgroundStyle.PaddingLeft = 1
        Me.Navigation.BackgroundStyle.PaddingRight = 1
        Me.Navigation.BackgroundStyle.PaddingTop = 1
        Me.Navigation.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.GeneralNavItem, Me.LoginNavItem, Me.LogNavItem})
        Me.Navigation.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.Navigation.LicenseKey = "F962CEC7-CD8F-4911-A9E9-CAB39962FC1F"
        Me.Navigation.Location = New System.Drawing.Point(5, 3)
        Me.Navigation.Name = "Navigation"
        Me.Navigation.Size = New System.Drawing.Size(150, 241)
        Me.Navigation.TabIndex = 0
        '
        'GeneralNavItem
        '
        Me.GeneralNavItem.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.GeneralNavItem.Checked = True
        Me.GeneralNavItem.Image = Resources2.GetBitmap39()
        Me.GeneralNavItem.Name = "navGeneral"
        Me.GeneralNavItem.Text = "General"
        '
        'LoginNavItem
        '
        Me.LoginNavItem.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.LoginNavItem.Image = Resources2.GetBitmap82()
        Me.LoginNavItem.Name = "navLogin"
        Me.LoginNavItem.Text = "Login"
        '
        'LogNavItem
        '
        Me.LogNavItem.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.LogNavItem.Image = Resources2.GetBitmap80()
        Me.LogNavItem.Name = "navLog"
        Me.LogNavItem.Text = "Log"
        '
        'ContentManager
        '
        Me.ContentManager.BackColor = System.Drawing.Color.White
        Me.ContentManager.Controls.Add(Me.GeneralPanel)
        Me.ContentManager.Controls.Add(Me.LoginPanel)
        Me.ContentManager.Controls.Add(Me.LogPanel)
        Me.ContentManager.Dock = System.Windows.Forms.DockStyle.Right
        Me.ContentManager.Location = New System.Drawing.Point(167, 3)
        Me.ContentManager.Name = "PanelManager1"
        Me.ContentManager.SelectedIndex = 0
        Me.ContentManager.SelectedPanel = Me.GeneralPanel
        Me.ContentManager.Size = New System.Drawing.Size(510, 494)
        Me.ContentManager.TabIndex = 1
        '
        'GeneralPanel
        '
        Me.GeneralPanel.Controls.Add(Me.UserIsDisabledEditor)
        Me.GeneralPanel.Controls.Add(Me.UserNameEditor)
        Me.GeneralPanel.Controls.Add(Me.UserPermissionEditor)
        Me.GeneralPanel.Controls.Add(Me.UserRoleEditor)
        Me.GeneralPanel.Location = New System.Drawing.Point(0, 0)
        Me.GeneralPanel.Name = "pnlGeneral"
        Me.GeneralPanel.Size = New System.Drawing.Size(510, 494)
        Me.GeneralPanel.Text = "General"
        '
        'UserIsDisabledEditor
        '
        Me.UserIsDisabledEditor.Location = New System.Drawing.Point(27, 14)
        Me.UserIsDisabledEditor.Name = "UserIsDisabledEditor1"
        Me.UserIsDisabledEditor.Size = New System.Drawing.Size(185, 45)
        Me.UserIsDisabledEditor.TabIndex = 0
        Me.UserIsDisabledEditor.Text = "Disabled"
        '
        'UserNameEditor
        '
        Me.UserNameEditor.BackColor = System.Drawing.SystemColors.Window
        Me.UserNameEditor.BorderColor = System.Drawing.SystemColors.ActiveBorder
        Me.UserNameEditor.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UserNameEditor.Label = "Username"
        Me.UserNameEditor.LabelFont = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UserNameEditor.LabelForeColor = System.Drawing.SystemColors.ControlText
        Me.UserNameEditor.LabelOrientation = Common.LabelOrientation.Top
        Me.UserNameEditor.Location = New System.Drawing.Point(24, 65)
        Me.UserNameEditor.Multiline = False
        Me.UserNameEditor.Name = "UserNameEditor1"
        Me.UserNameEditor.Size = New System.Drawing.Size(347, 41)
        Me.UserNameEditor.TabIndex = 1
        '
        'UserPermissionEditor
        '
        Me.UserPermissionEditor.AllowDrop = True
        Me.UserPermissionEditor.BackColor = System.Drawing.SystemColors.Window
        Me.UserPermissionEditor.BorderColor = System.Drawing.SystemColors.ActiveBorder
        Me.UserPermissionEditor.Enabled = True
        Me.UserPermissionEditor.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UserPermissionEditor.Label = "Permission"
        Me.UserPermissionEditor.LabelFont = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UserPermissionEditor.LabelForeColor = System.Drawing.SystemColors.ControlText
        Me.UserPermissionEditor.LabelOrientation = Common.LabelOrientation.Top
        Me.UserPermissionEditor.Location = New System.Drawing.Point(24, 183)
        Me.UserPermissionEditor.Name = "UserPermissionIDEditor1"
        Me.UserPermissionEditor.SelectedValue = 0
        Me.UserPermissionEditor.Size = New System.Drawing.Size(280, 40)
        Me.UserPermissionEditor.TabIndex = 3
        '
        'UserRoleEditor
        '
        Me.UserRoleEditor.AllowDrop = True
        Me.UserRoleEditor.BackColor = System.Drawing.SystemColors.Window
        Me.UserRoleEditor.BorderColor = System.Drawing.SystemColors.ActiveBorder
        Me.UserRoleEditor.Enabled = True
        Me.UserRoleEditor.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UserRoleEditor.Label = "Role"
        Me.UserRoleEditor.LabelFont = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UserRoleEditor.LabelForeColor = System.Drawing.SystemColors.ControlText
        Me.UserRoleEditor.LabelOrientation = Common.LabelOrientation.Top
        Me.UserRoleEditor.Location = New System.Drawing.Point(24, 121)
        Me.UserRoleEditor.Name = "UserRoleIDEditor1"
        Me.UserRoleEditor.SelectedValue = 0
        Me.UserRoleEditor.Size = New System.Drawing.Size(280, 40)
        Me.UserRoleEditor.TabIndex = 2
        '
        'LoginPanel
        '
        Me.LoginPanel.Controls.Add(Me.LoginList)
        Me.LoginPanel.Location = New System.Drawing.Point(0, 0)
        Me.LoginPanel.Name = "pnlLogin"
        Me.LoginPanel.Padding = New System.Windows.Forms.Padding(1)
        Me.LoginPanel.Size = New System.Drawing.Size(0, 0)
        Me.LoginPanel.Text = "Login"
        '
        'LoginList
        '
        Me.LoginList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LoginList.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.LoginList.Location = New System.Drawing.Point(1, 1)
        Me.LoginList.Name = "LoginListPane1"
        Me.LoginList.Size = New System.Drawing.Size(0, 0)
        Me.LoginList.TabIndex = 0
        '
        'LogPanel
        '
        Me.LogPanel.Controls.Add(Me.LogList)
        Me.LogPanel.Location = New System.Drawing.Point(0, 0)
        Me.LogPanel.Name = "pnlLog"
        Me.LogPanel.Padding = New System.Windows.Forms.Padding(1)
        Me.LogPanel.Size = New System.Drawing.Size(0, 0)
        Me.LogPanel.Text = "Log"
        '
        'LogList
        '
        Me.LogList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LogList.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.LogList.Location = New System.Drawing.Point(1, 1)
        Me.LogList.Name = "LogListPane1"
        Me.LogList.Size = New System.Drawing.Size(0, 0)
        Me.LogList.TabIndex = 0
        '
        'UserDetailView
        '
        Me.Controls.Add(Me.Navigation)
        Me.Controls.Add(Me.ContentManager)
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Name = "UserDetailView"
        Me.Padding = New System.Windows.Forms.Padding(3)
        Me.Size = New System.Drawing.Size(680, 500)
        Me.ContentManager.ResumeLayout(False)
        Me.GeneralPanel.ResumeLayout(False)
        Me.LoginPanel.ResumeLayout(False)
        Me.LogPanel.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Navigation As DevComponents.DotNetBar.ItemPanel
    Friend WithEvents ContentManager As Common.PanelManager
    Friend WithEvents GeneralPanel As Common.ManagedPanel
    Friend WithEvents LoginPanel As Common.ManagedPanel
    Friend WithEvents LoginList As LoginListPane
    Friend WithEvents LoginNavItem As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents LogPanel As Common.ManagedPanel
    Friend WithEvents LogList As LogListPane
    Friend WithEvents LogNavItem As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents GeneralNavItem As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents FocusProvider As Common.XPFocusProvider
    Friend WithEvents UserIsDisabledEditor As Framework.Gui.Editors.UserIsDisabled
    Friend WithEvents UserNameEditor As Framework.Gui.Editors.UserName
    Friend WithEvents UserPermissionEditor As Framework.Gui.Editors.UserPermissionID
    Friend WithEvents UserRoleEditor As Framework.Gui.Editors.UserRoleID
End Class
