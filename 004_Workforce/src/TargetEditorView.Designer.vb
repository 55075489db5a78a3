<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TargetEditorView
    Inherits Framework.Gui.TargetBaseView

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Navigation As DevComponents.DotNetBar.ItemPanel
    Friend WithEvents PanelManager1 As Common.PanelManager
    Friend WithEvents pnlGeneral As Common.ManagedPanel
    Friend WithEvents navGeneral As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents FocusProvider1 As Common.XPFocusProvider
    Friend WithEvents TargetEmployeeIDEditor1 As Framework.Gui.Editors.TargetEmployeeID
    Friend WithEvents TargetIsEligibleEditor1 As Framework.Gui.Editors.TargetIsEligible
    Friend WithEvents TargetValueEditor1 As Framework.Gui.Editors.TargetValue
    Friend WithEvents TargetYearEditor1 As Framework.Gui.Editors.TargetYear
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.Navigation = New DevComponents.DotNetBar.ItemPanel
        Me.navGeneral = New DevComponents.DotNetBar.ButtonItem
        Me.PanelManager1 = New Common.PanelManager
        Me.pnlGeneral = New Common.ManagedPanel
        Me.TargetEmployeeIDEditor1 = New Framework.Gui.Editors.TargetEmployeeID
        Me.TargetIsEligibleEditor1 = New Framework.Gui.Editors.TargetIsEligible
        Me.TargetValueEditor1 = New Framework.Gui.Editors.TargetValue
        Me.TargetYearEditor1 = New Framework.Gui.Editors.TargetYear
        Me.FocusProvider1 = New Common.XPFocusProvider(Me.components)
        Me.PanelManager1.SuspendLayout()
        Me.pnlGeneral.SuspendLayout()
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
        Me.Navigation.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.navGeneral})
        Me.Navigation.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.Navigation.LicenseKey = "F962CEC7-CD8F-4911-A9E9-CAB39962FC1F"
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
        Me.navGeneral.Text = "&General"
        '
        'PanelManager1
        '
        Me.PanelManager1.BackColor = System.Drawing.Color.White
        Me.PanelManager1.Controls.Add(Me.pnlGeneral)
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
        Me.pnlGeneral.Controls.Add(Me.TargetEmployeeIDEditor1)
        Me.pnlGeneral.Controls.Add(Me.TargetIsEligibleEditor1)
        Me.pnlGeneral.Controls.Add(Me.TargetValueEditor1)
        Me.pnlGeneral.Controls.Add(Me.TargetYearEditor1)
        Me.pnlGeneral.Location = New System.Drawing.Point(0, 0)
        Me.pnlGeneral.Name = "pnlGeneral"
        Me.pnlGeneral.Size = New System.Drawing.Size(510, 494)
        Me.pnlGeneral.Text = "General"
        '
        'TargetEmployeeIDEditor1
        '
        Me.TargetEmployeeIDEditor1.AllowDrop = True
        Me.TargetEmployeeIDEditor1.BackColor = System.Drawing.SystemColors.Window
        Me.TargetEmployeeIDEditor1.BorderColor = System.Drawing.SystemColors.ActiveBorder
        Me.TargetEmployeeIDEditor1.Enabled = True
        Me.TargetEmployeeIDEditor1.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TargetEmployeeIDEditor1.Label = "Employee ID"
        Me.TargetEmployeeIDEditor1.LabelFont = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TargetEmployeeIDEditor1.LabelForeColor = System.Drawing.SystemColors.ControlText
        Me.TargetEmployeeIDEditor1.LabelOrientation = Common.LabelOrientation.Horizontal
        Me.TargetEmployeeIDEditor1.Location = New System.Drawing.Point(33, 63)
        Me.TargetEmployeeIDEditor1.Name = "TargetEmployeeIDEditor1"
        Me.TargetEmployeeIDEditor1.SelectedValue = 0
        Me.TargetEmployeeIDEditor1.Size = New System.Drawing.Size(350, 40)
        Me.TargetEmployeeIDEditor1.TabIndex = 1
        '
        'TargetIsEligibleEditor1
        '
        Me.TargetIsEligibleEditor1.Location = New System.Drawing.Point(33, 15)
        Me.TargetIsEligibleEditor1.Name = "TargetIsEligibleEditor1"
        Me.TargetIsEligibleEditor1.Size = New System.Drawing.Size(218, 33)
        Me.TargetIsEligibleEditor1.TabIndex = 0
        Me.TargetIsEligibleEditor1.Text = "Is Eligible"
        '
        'TargetValueEditor1
        '
        Me.TargetValueEditor1.AllowDrop = True
        Me.TargetValueEditor1.BackColor = System.Drawing.SystemColors.Window
        Me.TargetValueEditor1.BorderColor = System.Drawing.SystemColors.ActiveBorder
        Me.TargetValueEditor1.DecimalPlaces = 2
        Me.TargetValueEditor1.Enabled = True
        Me.TargetValueEditor1.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TargetValueEditor1.Increment = New Decimal(New Integer() {100, 0, 0, 0})
        Me.TargetValueEditor1.Label = "Value"
        Me.TargetValueEditor1.LabelFont = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TargetValueEditor1.LabelForeColor = System.Drawing.SystemColors.ControlText
        Me.TargetValueEditor1.LabelOrientation = Common.LabelOrientation.Horizontal
        Me.TargetValueEditor1.Location = New System.Drawing.Point(234, 126)
        Me.TargetValueEditor1.Maximum = New Decimal(New Integer() {276447231, 23283, 0, 0})
        Me.TargetValueEditor1.Minimum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.TargetValueEditor1.Name = "TargetValueEditor1"
        Me.TargetValueEditor1.Size = New System.Drawing.Size(149, 40)
        Me.TargetValueEditor1.TabIndex = 4
        Me.TargetValueEditor1.ThousandsSeparator = True
        Me.TargetValueEditor1.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'TargetYearEditor1
        '
        Me.TargetYearEditor1.AllowDrop = True
        Me.TargetYearEditor1.BackColor = System.Drawing.SystemColors.Window
        Me.TargetYearEditor1.BorderColor = System.Drawing.SystemColors.ActiveBorder
        Me.TargetYearEditor1.DecimalPlaces = 0
        Me.TargetYearEditor1.Enabled = True
        Me.TargetYearEditor1.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TargetYearEditor1.Increment = New Decimal(New Integer() {1, 0, 0, 0})
        Me.TargetYearEditor1.Label = "Year"
        Me.TargetYearEditor1.LabelFont = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TargetYearEditor1.LabelForeColor = System.Drawing.SystemColors.ControlText
        Me.TargetYearEditor1.LabelOrientation = Common.LabelOrientation.Horizontal
        Me.TargetYearEditor1.Location = New System.Drawing.Point(33, 126)
        Me.TargetYearEditor1.Maximum = New Decimal(New Integer() {2150, 0, 0, 0})
        Me.TargetYearEditor1.Minimum = New Decimal(New Integer() {2004, 0, 0, 0})
        Me.TargetYearEditor1.Name = "TargetYearEditor1"
        Me.TargetYearEditor1.Size = New System.Drawing.Size(166, 40)
        Me.TargetYearEditor1.TabIndex = 3
        Me.TargetYearEditor1.ThousandsSeparator = False
        Me.TargetYearEditor1.Value = New Decimal(New Integer() {2007, 0, 0, 0})
        '
        'TargetEditorView
        '
        Me.Controls.Add(Me.Navigation)
        Me.Controls.Add(Me.PanelManager1)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.Name = "TargetForm"
        Me.Padding = New System.Windows.Forms.Padding(3)
        Me.Size = New System.Drawing.Size(680, 500)
        Me.PanelManager1.ResumeLayout(False)
        Me.pnlGeneral.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
