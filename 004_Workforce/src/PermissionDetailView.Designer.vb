<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PermissionDetailView
    Inherits Framework.Gui.PermissionBaseView

    Friend WithEvents Navigation As DevComponents.DotNetBar.ItemPanel
    Friend WithEvents PanelManager1 As Common.PanelManager
    Friend WithEvents pnlGeneral As Common.ManagedPanel
    Friend WithEvents pnlUser As Common.ManagedPanel
    Friend WithEvents UserListPane1 As UserListPane
    Friend WithEvents navUser As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents navGeneral As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents FocusProvider1 As Common.XPFocusProvider
    Friend WithEvents PermissionAllowCreateEditor1 As Framework.Gui.Editors.PermissionAllowCreate
    Friend WithEvents PermissionAllowDeleteEditor1 As Framework.Gui.Editors.PermissionAllowDelete
    Friend WithEvents PermissionAllowReportsEditor1 As Framework.Gui.Editors.PermissionAllowReports
    Friend WithEvents PermissionAllowRetrieveEditor1 As Framework.Gui.Editors.PermissionAllowRetrieve
    Friend WithEvents PermissionAllowUpdateEditor1 As Framework.Gui.Editors.PermissionAllowUpdate
    Friend WithEvents PermissionNameEditor1 As Framework.Gui.Editors.PermissionName
    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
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
        Me.navGeneral = New DevComponents.DotNetBar.ButtonItem
        Me.navUser = New DevComponents.DotNetBar.ButtonItem
        Me.PanelManager1 = New Common.PanelManager
        Me.pnlGeneral = New Common.ManagedPanel
        Me.PermissionAllowCreateEditor1 = New Framework.Gui.Editors.PermissionAllowCreate
        Me.PermissionAllowDeleteEditor1 = New Framework.Gui.Editors.PermissionAllowDelete
        Me.PermissionAllowReportsEditor1 = New Framework.Gui.Editors.PermissionAllowReports
        Me.PermissionAllowRetrieveEditor1 = New Framework.Gui.Editors.PermissionAllowRetrieve
        Me.PermissionAllowUpdateEditor1 = New Framework.Gui.Editors.PermissionAllowUpdate
        Me.PermissionNameEditor1 = New Framework.Gui.Editors.PermissionName
        Me.pnlUser = New Common.ManagedPanel
        Me.UserListPane1 = New UserListPane
        Me.FocusProvider1 = New Common.XPFocusProvider(Me.components)
        Me.PanelManager1.SuspendLayout()
        Me.pnlGeneral.SuspendLayout()
        Me.pnlUser.SuspendLayout()
        Me.SuspendLayout()
        '
        'Navigation
        '
        '
        '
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
        Me.Navigation.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.navGeneral, Me.navUser})
        Me.Navigation.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.Navigation.LicenseKey = "YOUR-DOTNETBAR-LICENSE-KEY"
        Me.Navigation.Location = New System.Drawing.Point(5, 3)
        Me.Navigation.Name = "Navigation"
        Me.Navigation.Size = New System.Drawing.Size(150, 241)
        Me.Navigation.TabIndex = 0
        '
        'navGeneral
        '
        Me.navGeneral.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.navGeneral.Checked = True
        Me.navGeneral.Image = Resources2.GetBitmap39()
        Me.navGeneral.Name = "navGeneral"
        Me.navGeneral.Text = "Permissions"
        '
        'navUser
        '
        Me.navUser.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.navUser.Image = Resources2.GetBitmap82()
        Me.navUser.Name = "navUser"
        Me.navUser.Text = "Users"
        '
        'PanelManager1
        '
        Me.PanelManager1.BackColor = System.Drawing.Color.White
        Me.PanelManager1.Controls.Add(Me.pnlGeneral)
        Me.PanelManager1.Controls.Add(Me.pnlUser)
        Me.PanelManager1.Dock = System.Windows.Forms.DockStyle.Right
        Me.PanelManager1.Location = New System.Drawing.Point(167, 3)
        Me.PanelManager1.Name = "PanelManager1"
        Me.PanelManager1.SelectedIndex = 0
        Me.PanelManager1.SelectedPanel = Me.pnlGeneral
        Me.PanelManager1.Size = New System.Drawing.Size(510, 494)
        Me.PanelManager1.TabIndex = 1
        '
        'pnlGeneral
        '
        Me.pnlGeneral.Controls.Add(Me.PermissionAllowCreateEditor1)
        Me.pnlGeneral.Controls.Add(Me.PermissionAllowDeleteEditor1)
        Me.pnlGeneral.Controls.Add(Me.PermissionAllowReportsEditor1)
        Me.pnlGeneral.Controls.Add(Me.PermissionAllowRetrieveEditor1)
        Me.pnlGeneral.Controls.Add(Me.PermissionAllowUpdateEditor1)
        Me.pnlGeneral.Controls.Add(Me.PermissionNameEditor1)
        Me.pnlGeneral.Location = New System.Drawing.Point(0, 0)
        Me.pnlGeneral.Name = "pnlGeneral"
        Me.pnlGeneral.Size = New System.Drawing.Size(510, 494)
        Me.pnlGeneral.Text = "Permissions"
        '
        'PermissionAllowCreateEditor1
        '
        Me.PermissionAllowCreateEditor1.Location = New System.Drawing.Point(34, 88)
        Me.PermissionAllowCreateEditor1.Name = "PermissionAllowCreateEditor1"
        Me.PermissionAllowCreateEditor1.Size = New System.Drawing.Size(185, 45)
        Me.PermissionAllowCreateEditor1.TabIndex = 1
        Me.PermissionAllowCreateEditor1.Text = "Allow Create"
        '
        'PermissionAllowDeleteEditor1
        '
        Me.PermissionAllowDeleteEditor1.Location = New System.Drawing.Point(225, 88)
        Me.PermissionAllowDeleteEditor1.Name = "PermissionAllowDeleteEditor1"
        Me.PermissionAllowDeleteEditor1.Size = New System.Drawing.Size(185, 45)
        Me.PermissionAllowDeleteEditor1.TabIndex = 2
        Me.PermissionAllowDeleteEditor1.Text = "Allow Delete"
        '
        'PermissionAllowReportsEditor1
        '
        Me.PermissionAllowReportsEditor1.Location = New System.Drawing.Point(225, 139)
        Me.PermissionAllowReportsEditor1.Name = "PermissionAllowReportsEditor1"
        Me.PermissionAllowReportsEditor1.Size = New System.Drawing.Size(185, 45)
        Me.PermissionAllowReportsEditor1.TabIndex = 4
        Me.PermissionAllowReportsEditor1.Text = "Allow Reports"
        '
        'PermissionAllowRetrieveEditor1
        '
        Me.PermissionAllowRetrieveEditor1.Location = New System.Drawing.Point(34, 139)
        Me.PermissionAllowRetrieveEditor1.Name = "PermissionAllowRetrieveEditor1"
        Me.PermissionAllowRetrieveEditor1.Size = New System.Drawing.Size(185, 45)
        Me.PermissionAllowRetrieveEditor1.TabIndex = 3
        Me.PermissionAllowRetrieveEditor1.Text = "Allow Retrieve"
        '
        'PermissionAllowUpdateEditor1
        '
        Me.PermissionAllowUpdateEditor1.Location = New System.Drawing.Point(34, 190)
        Me.PermissionAllowUpdateEditor1.Name = "PermissionAllowUpdateEditor1"
        Me.PermissionAllowUpdateEditor1.Size = New System.Drawing.Size(185, 45)
        Me.PermissionAllowUpdateEditor1.TabIndex = 5
        Me.PermissionAllowUpdateEditor1.Text = "Allow Update"
        '
        'PermissionNameEditor1
        '
        Me.PermissionNameEditor1.BackColor = System.Drawing.SystemColors.Window
        Me.PermissionNameEditor1.BorderColor = System.Drawing.SystemColors.ActiveBorder
        Me.PermissionNameEditor1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PermissionNameEditor1.Label = "Permission Name"
        Me.PermissionNameEditor1.LabelFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PermissionNameEditor1.LabelForeColor = System.Drawing.SystemColors.ControlText
        Me.PermissionNameEditor1.LabelOrientation = Common.LabelOrientation.Left
        Me.PermissionNameEditor1.Location = New System.Drawing.Point(31, 33)
        Me.PermissionNameEditor1.Multiline = False
        Me.PermissionNameEditor1.Name = "PermissionNameEditor1"
        Me.PermissionNameEditor1.Size = New System.Drawing.Size(317, 40)
        Me.PermissionNameEditor1.TabIndex = 0
        '
        'pnlUser
        '
        Me.pnlUser.Controls.Add(Me.UserListPane1)
        Me.pnlUser.Location = New System.Drawing.Point(0, 0)
        Me.pnlUser.Name = "pnlUser"
        Me.pnlUser.Padding = New System.Windows.Forms.Padding(1)
        Me.pnlUser.Size = New System.Drawing.Size(0, 0)
        Me.pnlUser.Text = "Users"
        '
        'UserListPane1
        '
        Me.UserListPane1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UserListPane1.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.UserListPane1.Location = New System.Drawing.Point(1, 1)
        Me.UserListPane1.Name = "UserListPane1"
        Me.UserListPane1.Size = New System.Drawing.Size(0, 0)
        Me.UserListPane1.TabIndex = 0
        '
        'PermissionView
        '
        Me.Controls.Add(Me.Navigation)
        Me.Controls.Add(Me.PanelManager1)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.Name = "PermissionView"
        Me.Padding = New System.Windows.Forms.Padding(3)
        Me.Size = New System.Drawing.Size(680, 500)
        Me.PanelManager1.ResumeLayout(False)
        Me.pnlGeneral.ResumeLayout(False)
        Me.pnlUser.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
