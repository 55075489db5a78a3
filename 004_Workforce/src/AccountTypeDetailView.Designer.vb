<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AccountTypeDetailView
  Inherits Framework.Gui.AccountTypeBaseView

  Friend WithEvents Navigation As DevComponents.DotNetBar.ItemPanel
  Friend WithEvents PanelManager1 As Common.PanelManager
  Friend WithEvents pnlGeneral As Common.ManagedPanel
  Friend WithEvents pnlAccount As Common.ManagedPanel
  Friend WithEvents AccountListPane1 As AccountListPane
  Friend WithEvents navAccount As DevComponents.DotNetBar.ButtonItem
  Friend WithEvents navGeneral As DevComponents.DotNetBar.ButtonItem
  Friend WithEvents FocusProvider1 As Common.XPFocusProvider
  Friend WithEvents AccountTypeNameEditor1 As Framework.Gui.Editors.AccountTypeName
  Private components As System.ComponentModel.IContainer

  'Component overrides dispose to clean up component list.
  <System.Diagnostics.DebuggerNonUserCode()> _
  Protected Overrides Sub Dispose(ByVal disposing As Boolean)
    If disposing Then
      If Not (components Is Nothing) Then
        components.Dispose()
      End If
    End If
    MyBase.Dispose(disposing)
  End Sub

  'Required by the Windows Form Designer
  'Do not modify the following procedure
  'You can modify it using the Windows Form Designer.  
  'Do not modify it using the code editor.
  <System.Diagnostics.DebuggerStepThrough()> _
  Private Sub InitializeComponent()
    Me.components = New System.ComponentModel.Container
    Me.Navigation = New DevComponents.DotNetBar.ItemPanel
    Me.navGeneral = New DevComponents.DotNetBar.ButtonItem
    Me.navAccount = New DevComponents.DotNetBar.ButtonItem
    Me.PanelManager1 = New Common.PanelManager
    Me.pnlGeneral = New Common.ManagedPanel
    Me.AccountTypeNameEditor1 = New Framework.Gui.Editors.AccountTypeName
    Me.pnlAccount = New Common.ManagedPanel
    Me.AccountListPane1 = New AccountListPane
    Me.FocusProvider1 = New Common.XPFocusProvider(Me.components)
    Me.PanelManager1.SuspendLayout()
    Me.pnlGeneral.SuspendLayout()
    Me.pnlAccount.SuspendLayout()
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
    Me.Navigation.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.navGeneral, Me.navAccount})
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
    Me.navGeneral.Image = CType(Resources2.GetBitmap39(), System.Drawing.Image)
    Me.navGeneral.ImagePaddingHorizontal = 8
    Me.navGeneral.Name = "navGeneral"
    Me.navGeneral.Text = "รายละเอียด"
    '
    'navAccount
    '
    Me.navAccount.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
    Me.navAccount.Image = CType(Resources2.GetBitmap82(), System.Drawing.Image)
    Me.navAccount.ImagePaddingHorizontal = 8
    Me.navAccount.Name = "navAccount"
    Me.navAccount.Text = "จัดกลุ่มผังบัญชี"
    '
    'PanelManager1
    '
    Me.PanelManager1.BackColor = System.Drawing.Color.White
    Me.PanelManager1.Controls.Add(Me.pnlGeneral)
    Me.PanelManager1.Controls.Add(Me.pnlAccount)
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
    Me.pnlGeneral.Controls.Add(Me.AccountTypeNameEditor1)
    Me.pnlGeneral.Location = New System.Drawing.Point(0, 0)
    Me.pnlGeneral.Name = "pnlGeneral"
    Me.pnlGeneral.Size = New System.Drawing.Size(510, 494)
    Me.pnlGeneral.Text = "รายละเอียด"
    '
    'AccountTypeNameEditor1
    '
    Me.AccountTypeNameEditor1.BackColor = System.Drawing.SystemColors.Window
    Me.AccountTypeNameEditor1.BorderColor = System.Drawing.SystemColors.ActiveBorder
    Me.AccountTypeNameEditor1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.AccountTypeNameEditor1.Label = "ชื่อ"
    Me.AccountTypeNameEditor1.LabelFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.AccountTypeNameEditor1.LabelForeColor = System.Drawing.SystemColors.ControlText
    Me.AccountTypeNameEditor1.LabelOrientation = Common.LabelOrientation.Top
    Me.AccountTypeNameEditor1.Location = New System.Drawing.Point(25, 25)
    Me.AccountTypeNameEditor1.Multiline = False
    Me.AccountTypeNameEditor1.Name = "AccountTypeNameEditor1"
    Me.AccountTypeNameEditor1.Size = New System.Drawing.Size(185, 41)
    Me.AccountTypeNameEditor1.TabIndex = 0
    '
    'pnlAccount
    '
    Me.pnlAccount.Controls.Add(Me.AccountListPane1)
    Me.pnlAccount.Location = New System.Drawing.Point(0, 0)
    Me.pnlAccount.Name = "pnlAccount"
    Me.pnlAccount.Padding = New System.Windows.Forms.Padding(1)
    Me.pnlAccount.Size = New System.Drawing.Size(0, 0)
    Me.pnlAccount.Text = "จัดกลุ่มผังบัญชี"
    '
    'AccountListPane1
    '
    Me.AccountListPane1.Dock = System.Windows.Forms.DockStyle.Fill
    Me.AccountListPane1.Font = New System.Drawing.Font("Tahoma", 8.25!)
    Me.AccountListPane1.Location = New System.Drawing.Point(1, 1)
    Me.AccountListPane1.Name = "AccountListPane1"
    Me.AccountListPane1.Size = New System.Drawing.Size(0, 0)
    Me.AccountListPane1.TabIndex = 0
    '
    'AccountTypeView
    '
    Me.Controls.Add(Me.Navigation)
    Me.Controls.Add(Me.PanelManager1)
    Me.Font = New System.Drawing.Font("Tahoma", 8.25!)
    Me.Name = "AccountTypeView"
    Me.Padding = New System.Windows.Forms.Padding(3)
    Me.Size = New System.Drawing.Size(680, 500)
    Me.PanelManager1.ResumeLayout(False)
    Me.pnlGeneral.ResumeLayout(False)
    Me.pnlAccount.ResumeLayout(False)
    Me.ResumeLayout(False)

  End Sub

End Class
