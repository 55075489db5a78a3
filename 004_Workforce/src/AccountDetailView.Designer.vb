Imports Framework.Gui
Imports Framework.Gui.Editors
Imports Common

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend NotInheritable Class AccountDetailView
    Inherits Framework.Gui.AccountBaseView

    Friend WithEvents Navigation As DevComponents.DotNetBar.ItemPanel
    Friend WithEvents PanelManagerView As Common.PanelManager
    Friend WithEvents GeneralPanel As Common.ManagedPanel
    Friend WithEvents AccrualPanel As Common.ManagedPanel
    Friend WithEvents AccrualListPane As AccrualListPane
    Friend WithEvents AccrualNavItem As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents pnlAnnual As Common.ManagedPanel
    Friend WithEvents AnnualListPane As AnnualListPane
    Friend WithEvents AnnualNavItem As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents GeneralNavItem As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents FocusProvider As Common.XPFocusProvider
    Friend WithEvents AccountActiveEditor1 As Framework.Gui.Editors.AccountActive
    Friend WithEvents ValidEditor As Framework.Gui.Editors.AccountIsValid
    Friend WithEvents NumberEditor As Framework.Gui.Editors.AccountNumber
    Friend WithEvents OpeningBalanceEditor As Framework.Gui.Editors.AccountOpeningBalance

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.Navigation = New DevComponents.DotNetBar.ItemPanel
        Me.AccrualNavItem = New DevComponents.DotNetBar.ButtonItem
        Me.GeneralNavItem = New DevComponents.DotNetBar.ButtonItem
        Me.AnnualNavItem = New DevComponents.DotNetBar.ButtonItem
        Me.PanelManagerView = New Common.PanelManager
        Me.GeneralPanel = New Common.ManagedPanel
        Me.AccountAccountTypeIDEditor1 = New Framework.Gui.Editors.AccountAccountTypeID
        Me.AccountActiveEditor1 = New Framework.Gui.Editors.AccountActive
        Me.ValidEditor = New Framework.Gui.Editors.AccountIsValid
        Me.NameEditor = New Framework.Gui.Editors.AccountName
        Me.NumberEditor = New Framework.Gui.Editors.AccountNumber
        Me.OpeningBalanceEditor = New Framework.Gui.Editors.AccountOpeningBalance
        Me.AccrualPanel = New Common.ManagedPanel
        Me.AccrualListPane = New AccrualListPane
        Me.pnlAnnual = New Common.ManagedPanel
        Me.AnnualListPane = New AnnualListPane
        Me.FocusProvider = New Common.XPFocusProvider(Me.components)
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.PanelManagerView.SuspendLayout()
        Me.GeneralPanel.SuspendLayout()
        Me.AccrualPanel.SuspendLayout()
        Me.pnlAnnual.SuspendLayout()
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
        Me.Navigation.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.GeneralNavItem, Me.AccrualNavItem, Me.AnnualNavItem})
        Me.Navigation.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.Navigation.LicenseKey = "YOUR-DOTNETBAR-LICENSE-KEY"
        Me.Navigation.Location = New System.Drawing.Point(5, 3)
        Me.Navigation.Name = "Navigation"
        Me.Navigation.Size = New System.Drawing.Size(150, 241)
        Me.Navigation.TabIndex = 0
        '
        'AccrualNavItem
        '
        Me.AccrualNavItem.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.AccrualNavItem.Image = Resources2.GetBitmap82()
        Me.AccrualNavItem.ImagePaddingHorizontal = 8
        Me.AccrualNavItem.Name = "navAccrual"
        Me.AccrualNavItem.Text = "Accrued Liabilities"
        '
        'GeneralNavItem
        '
        Me.GeneralNavItem.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.GeneralNavItem.Checked = True
        Me.GeneralNavItem.Image = Resources2.GetBitmap39()
        Me.GeneralNavItem.ImagePaddingHorizontal = 8
        Me.GeneralNavItem.Name = "navGeneral"
        Me.GeneralNavItem.Text = "Account Information"
        '
        'AnnualNavItem
        '
        Me.AnnualNavItem.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.AnnualNavItem.Image = Resources2.GetBitmap80()
        Me.AnnualNavItem.ImagePaddingHorizontal = 8
        Me.AnnualNavItem.Name = "navAnnual"
        Me.AnnualNavItem.Text = "Annualized Liabilities"
        '
        'PanelManagerView
        '
        Me.PanelManagerView.BackColor = System.Drawing.Color.White
        Me.PanelManagerView.Controls.Add(Me.GeneralPanel)
        Me.PanelManagerView.Controls.Add(Me.AccrualPanel)
        Me.PanelManagerView.Controls.Add(Me.pnlAnnual)
        Me.PanelManagerView.Dock = System.Windows.Forms.DockStyle.Right
        Me.PanelManagerView.Location = New System.Drawing.Point(167, 3)
        Me.PanelManagerView.Name = "PanelManager1"
        Me.PanelManagerView.SelectedIndex = 0
        Me.PanelManagerView.SelectedPanel = Me.GeneralPanel
        Me.PanelManagerView.Size = New System.Drawing.Size(510, 494)
        Me.PanelManagerView.TabIndex = 1
        '
        'GeneralPanel
        '
        Me.GeneralPanel.Controls.Add(Me.AccountAccountTypeIDEditor1)
        Me.GeneralPanel.Controls.Add(Me.AccountActiveEditor1)
        Me.GeneralPanel.Controls.Add(Me.ValidEditor)
        Me.GeneralPanel.Controls.Add(Me.NameEditor)
        Me.GeneralPanel.Controls.Add(Me.NumberEditor)
        Me.GeneralPanel.Controls.Add(Me.OpeningBalanceEditor)
        Me.GeneralPanel.Location = New System.Drawing.Point(0, 0)
        Me.GeneralPanel.Name = "pnlGeneral"
        Me.GeneralPanel.Size = New System.Drawing.Size(510, 494)
        Me.GeneralPanel.Text = "Account Information"
        '
        'AccountAccountTypeIDEditor1
        '
        Me.AccountAccountTypeIDEditor1.AllowAddNewItem = False
        Me.AccountAccountTypeIDEditor1.AllowDrop = True
        Me.AccountAccountTypeIDEditor1.BackColor = System.Drawing.SystemColors.Window
        Me.AccountAccountTypeIDEditor1.BorderColor = System.Drawing.SystemColors.ActiveBorder
        Me.AccountAccountTypeIDEditor1.Enabled = True
        Me.AccountAccountTypeIDEditor1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AccountAccountTypeIDEditor1.Label = "Account Type"
        Me.AccountAccountTypeIDEditor1.LabelFont = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AccountAccountTypeIDEditor1.LabelForeColor = System.Drawing.SystemColors.ControlText
        Me.AccountAccountTypeIDEditor1.LabelOrientation = Common.LabelOrientation.Left
        Me.AccountAccountTypeIDEditor1.Location = New System.Drawing.Point(23, 62)
        Me.AccountAccountTypeIDEditor1.Name = "AccountAccountTypeIDEditor1"
        Me.AccountAccountTypeIDEditor1.SelectedValue = 0
        Me.AccountAccountTypeIDEditor1.Size = New System.Drawing.Size(348, 40)
        Me.AccountAccountTypeIDEditor1.TabIndex = 2
        '
        'AccountActiveEditor1
        '
        Me.AccountActiveEditor1.Location = New System.Drawing.Point(24, 20)
        Me.AccountActiveEditor1.Name = "AccountActiveEditor1"
        Me.AccountActiveEditor1.Size = New System.Drawing.Size(72, 24)
        Me.AccountActiveEditor1.TabIndex = 0
        Me.AccountActiveEditor1.Text = "Active"
        '
        'ValidEditor
        '
        Me.ValidEditor.Location = New System.Drawing.Point(111, 20)
        Me.ValidEditor.Name = "AccountIsValidEditor1"
        Me.ValidEditor.Size = New System.Drawing.Size(74, 24)
        Me.ValidEditor.TabIndex = 1
        Me.ValidEditor.Text = "Valid"
        '
        'NameEditor
        '
        Me.NameEditor.BackColor = System.Drawing.SystemColors.Window
        Me.NameEditor.BorderColor = System.Drawing.SystemColors.ActiveBorder
        Me.NameEditor.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NameEditor.Label = "Name"
        Me.NameEditor.LabelFont = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NameEditor.LabelForeColor = System.Drawing.SystemColors.ControlText
        Me.NameEditor.LabelOrientation = Common.LabelOrientation.Left
        Me.NameEditor.Location = New System.Drawing.Point(23, 115)
        Me.NameEditor.Multiline = False
        Me.NameEditor.Name = "AccountNameEditor1"
        Me.NameEditor.Size = New System.Drawing.Size(348, 41)
        Me.NameEditor.TabIndex = 3
        '
        'NumberEditor
        '
        Me.NumberEditor.BackColor = System.Drawing.SystemColors.Window
        Me.NumberEditor.BorderColor = System.Drawing.SystemColors.ActiveBorder
        Me.NumberEditor.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NumberEditor.Label = "Number"
        Me.NumberEditor.LabelFont = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NumberEditor.LabelForeColor = System.Drawing.SystemColors.ControlText
        Me.NumberEditor.LabelOrientation = Common.LabelOrientation.Left
        Me.NumberEditor.Location = New System.Drawing.Point(23, 170)
        Me.NumberEditor.Multiline = False
        Me.NumberEditor.Name = "AccountNumberEditor1"
        Me.NumberEditor.Size = New System.Drawing.Size(348, 41)
        Me.NumberEditor.TabIndex = 4
        '
        'OpeningBalanceEditor
        '
        Me.OpeningBalanceEditor.AllowDrop = True
        Me.OpeningBalanceEditor.BackColor = System.Drawing.SystemColors.Window
        Me.OpeningBalanceEditor.BorderColor = System.Drawing.SystemColors.ActiveBorder
        Me.OpeningBalanceEditor.DecimalPlaces = 2
        Me.OpeningBalanceEditor.Enabled = True
        Me.OpeningBalanceEditor.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OpeningBalanceEditor.Increment = New Decimal(New Integer() {100, 0, 0, 0})
        Me.OpeningBalanceEditor.Label = "Opening Balance"
        Me.OpeningBalanceEditor.LabelFont = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OpeningBalanceEditor.LabelForeColor = System.Drawing.SystemColors.ControlText
        Me.OpeningBalanceEditor.LabelOrientation = Common.LabelOrientation.Left
        Me.OpeningBalanceEditor.Location = New System.Drawing.Point(23, 226)
        Me.OpeningBalanceEditor.Maximum = New Decimal(New Integer() {276447231, 23283, 0, 0})
        Me.OpeningBalanceEditor.Minimum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.OpeningBalanceEditor.Name = "AccountOpeningBalanceEditor1"
        Me.OpeningBalanceEditor.Size = New System.Drawing.Size(185, 40)
        Me.OpeningBalanceEditor.TabIndex = 5
        Me.OpeningBalanceEditor.ThousandsSeparator = True
        Me.OpeningBalanceEditor.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'AccrualPanel
        '
        Me.AccrualPanel.Controls.Add(Me.AccrualListPane)
        Me.AccrualPanel.Location = New System.Drawing.Point(0, 0)
        Me.AccrualPanel.Name = "pnlAccrual"
        Me.AccrualPanel.Padding = New System.Windows.Forms.Padding(1)
        Me.AccrualPanel.Size = New System.Drawing.Size(0, 0)
        Me.AccrualPanel.Text = "Accrued Liabilities"
        '
        'AccrualListPane
        '
        Me.AccrualListPane.Cursor = System.Windows.Forms.Cursors.Default
        Me.AccrualListPane.Dock = System.Windows.Forms.DockStyle.Fill
        Me.AccrualListPane.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.AccrualListPane.Location = New System.Drawing.Point(1, 1)
        Me.AccrualListPane.Name = "AccrualListPane1"
        Me.AccrualListPane.Size = New System.Drawing.Size(0, 0)
        Me.AccrualListPane.TabIndex = 0
        '
        'pnlAnnual
        '
        Me.pnlAnnual.Controls.Add(Me.AnnualListPane)
        Me.pnlAnnual.Location = New System.Drawing.Point(0, 0)
        Me.pnlAnnual.Name = "pnlAnnual"
        Me.pnlAnnual.Padding = New System.Windows.Forms.Padding(1)
        Me.pnlAnnual.Size = New System.Drawing.Size(0, 0)
        Me.pnlAnnual.Text = "Annualized Liabilities"
        '
        'AnnualListPane
        '
        Me.AnnualListPane.Cursor = System.Windows.Forms.Cursors.Default
        Me.AnnualListPane.Dock = System.Windows.Forms.DockStyle.Fill
        Me.AnnualListPane.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.AnnualListPane.Location = New System.Drawing.Point(1, 1)
        Me.AnnualListPane.Name = "AnnualListPane1"
        Me.AnnualListPane.Size = New System.Drawing.Size(0, 0)
        Me.AnnualListPane.TabIndex = 0
        '
        'FocusProvider
        '
        '
        'AccountDetailView
        '
        Me.Controls.Add(Me.Navigation)
        Me.Controls.Add(Me.PanelManagerView)
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Name = "AccountView"
        Me.Padding = New System.Windows.Forms.Padding(3)
        Me.Size = New System.Drawing.Size(680, 500)
        Me.PanelManagerView.ResumeLayout(False)
        Me.GeneralPanel.ResumeLayout(False)
        Me.AccrualPanel.ResumeLayout(False)
        Me.pnlAnnual.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents AccountAccountTypeIDEditor1 As Framework.Gui.Editors.AccountAccountTypeID
    Friend WithEvents NameEditor As Framework.Gui.Editors.AccountName
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip

End Class
