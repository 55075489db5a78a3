<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AnnualDetailView
    Inherits Framework.Gui.AnnualBaseView

    Friend WithEvents Navigation As DevComponents.DotNetBar.ItemPanel
    Friend WithEvents MainPanelManager As Common.PanelManager
    Friend WithEvents GeneralPanel As Common.ManagedPanel
    Friend WithEvents GeneralNavItem As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents FocusProvider As Common.XPFocusProvider
    Friend WithEvents AccountIdEditor As Framework.Gui.Editors.AnnualAccountID
    Friend WithEvents EmployeeIdEditor As Framework.Gui.Editors.AnnualEmployeeID
    Friend WithEvents ResidualEditor As Framework.Gui.Editors.AnnualResidual
    Friend WithEvents ValueEditor As Framework.Gui.Editors.AnnualValue

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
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
        Me.MainPanelManager = New Common.PanelManager
        Me.GeneralPanel = New Common.ManagedPanel
        Me.AccountIdEditor = New Framework.Gui.Editors.AnnualAccountID
        Me.EmployeeIdEditor = New Framework.Gui.Editors.AnnualEmployeeID
        Me.ResidualEditor = New Framework.Gui.Editors.AnnualResidual
        Me.ValueEditor = New Framework.Gui.Editors.AnnualValue
        Me.FocusProvider = New Common.XPFocusProvider(Me.components)
        Me.MainPanelManager.SuspendLayout()
        Me.GeneralPanel.SuspendLayout()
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
        Me.Navigation.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.GeneralNavItem})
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
        Me.GeneralNavItem.Image = CType(Resources2.GetBitmap39(), System.Drawing.Image)
        Me.GeneralNavItem.ImagePaddingHorizontal = 8
        Me.GeneralNavItem.Name = "navGeneral"
        Me.GeneralNavItem.Text = "General Details"
        '
        'MainPanelManager
        '
        Me.MainPanelManager.BackColor = System.Drawing.Color.White
        Me.MainPanelManager.Controls.Add(Me.GeneralPanel)
        Me.MainPanelManager.Dock = System.Windows.Forms.DockStyle.Right
        Me.MainPanelManager.Location = New System.Drawing.Point(167, 3)
        Me.MainPanelManager.Name = "PanelManager1"
        Me.MainPanelManager.SelectedIndex = 0
        Me.MainPanelManager.SelectedPanel = Me.GeneralPanel
        Me.MainPanelManager.Size = New System.Drawing.Size(510, 494)
        Me.MainPanelManager.TabIndex = 1
        '
        'GeneralPanel
        '
        Me.GeneralPanel.Controls.Add(Me.AccountIdEditor)
        Me.GeneralPanel.Controls.Add(Me.EmployeeIdEditor)
        Me.GeneralPanel.Controls.Add(Me.ResidualEditor)
        Me.GeneralPanel.Controls.Add(Me.ValueEditor)
        Me.GeneralPanel.Location = New System.Drawing.Point(0, 0)
        Me.GeneralPanel.Name = "pnlGeneral"
        Me.GeneralPanel.Size = New System.Drawing.Size(510, 494)
        Me.GeneralPanel.Text = "General Details"
        '
        'AccountIdEditor
        '
        Me.AccountIdEditor.AllowAddNewItem = False
        Me.AccountIdEditor.AllowDrop = True
        Me.AccountIdEditor.BackColor = System.Drawing.SystemColors.Window
        Me.AccountIdEditor.BorderColor = System.Drawing.SystemColors.ActiveBorder
        Me.AccountIdEditor.Enabled = True
        Me.AccountIdEditor.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AccountIdEditor.Label = "Account Name"
        Me.AccountIdEditor.LabelFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AccountIdEditor.LabelForeColor = System.Drawing.SystemColors.ControlText
        Me.AccountIdEditor.LabelOrientation = Common.LabelOrientation.Horizontal
        Me.AccountIdEditor.Location = New System.Drawing.Point(19, 22)
        Me.AccountIdEditor.Name = "AnnualAccountIDEditor1"
        Me.AccountIdEditor.SelectedValue = 0
        Me.AccountIdEditor.Size = New System.Drawing.Size(398, 40)
        Me.AccountIdEditor.TabIndex = 0
        '
        'EmployeeIdEditor
        '
        Me.EmployeeIdEditor.AllowAddNewItem = False
        Me.EmployeeIdEditor.AllowDrop = True
        Me.EmployeeIdEditor.BackColor = System.Drawing.SystemColors.Window
        Me.EmployeeIdEditor.BorderColor = System.Drawing.SystemColors.ActiveBorder
        Me.EmployeeIdEditor.Enabled = True
        Me.EmployeeIdEditor.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EmployeeIdEditor.Label = "Employee Name"
        Me.EmployeeIdEditor.LabelFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EmployeeIdEditor.LabelForeColor = System.Drawing.SystemColors.ControlText
        Me.EmployeeIdEditor.LabelOrientation = Common.LabelOrientation.Horizontal
        Me.EmployeeIdEditor.Location = New System.Drawing.Point(19, 77)
        Me.EmployeeIdEditor.Name = "AnnualEmployeeIDEditor1"
        Me.EmployeeIdEditor.SelectedValue = 0
        Me.EmployeeIdEditor.Size = New System.Drawing.Size(398, 40)
        Me.EmployeeIdEditor.TabIndex = 1
        '
        'ResidualEditor
        '
        Me.ResidualEditor.AllowDrop = True
        Me.ResidualEditor.BackColor = System.Drawing.SystemColors.Window
        Me.ResidualEditor.BorderColor = System.Drawing.SystemColors.ActiveBorder
        Me.ResidualEditor.DecimalPlaces = 2
        Me.ResidualEditor.Enabled = True
        Me.ResidualEditor.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ResidualEditor.Increment = New Decimal(New Integer() {100, 0, 0, 0})
        Me.ResidualEditor.Label = "Annual Amount"
        Me.ResidualEditor.LabelFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ResidualEditor.LabelForeColor = System.Drawing.SystemColors.ControlText
        Me.ResidualEditor.LabelOrientation = Common.LabelOrientation.Horizontal
        Me.ResidualEditor.Location = New System.Drawing.Point(232, 132)
        Me.ResidualEditor.Maximum = New Decimal(New Integer() {276447231, 23283, 0, 0})
        Me.ResidualEditor.Minimum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.ResidualEditor.Name = "AnnualResidualEditor1"
        Me.ResidualEditor.Size = New System.Drawing.Size(185, 40)
        Me.ResidualEditor.TabIndex = 3
        Me.ResidualEditor.ThousandsSeparator = True
        Me.ResidualEditor.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'ValueEditor
        '
        Me.ValueEditor.AllowDrop = True
        Me.ValueEditor.BackColor = System.Drawing.SystemColors.Window
        Me.ValueEditor.BorderColor = System.Drawing.SystemColors.ActiveBorder
        Me.ValueEditor.DecimalPlaces = 2
        Me.ValueEditor.Enabled = True
        Me.ValueEditor.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ValueEditor.Increment = New Decimal(New Integer() {100, 0, 0, 0})
        Me.ValueEditor.Label = "Annual - Weekly Value"
        Me.ValueEditor.LabelFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ValueEditor.LabelForeColor = System.Drawing.SystemColors.ControlText
        Me.ValueEditor.LabelOrientation = Common.LabelOrientation.Horizontal
        Me.ValueEditor.Location = New System.Drawing.Point(19, 132)
        Me.ValueEditor.Maximum = New Decimal(New Integer() {276447231, 23283, 0, 0})
        Me.ValueEditor.Minimum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.ValueEditor.Name = "AnnualValueEditor1"
        Me.ValueEditor.Size = New System.Drawing.Size(185, 40)
        Me.ValueEditor.TabIndex = 2
        Me.ValueEditor.ThousandsSeparator = True
        Me.ValueEditor.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'AnnualDetails
        '
        Me.Controls.Add(Me.Navigation)
        Me.Controls.Add(Me.MainPanelManager)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.Name = "AnnualDetails"
        Me.Padding = New System.Windows.Forms.Padding(3)
        Me.Size = New System.Drawing.Size(680, 500)
        Me.MainPanelManager.ResumeLayout(False)
        Me.GeneralPanel.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
