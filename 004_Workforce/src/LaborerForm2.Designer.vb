<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LaborerForm2
    Inherits Framework.Gui.LaborerBaseView

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents Navigation As DevComponents.DotNetBar.ItemPanel
    Friend WithEvents PanelHost As Common.PanelManager
    Friend WithEvents GeneralPanel As Common.ManagedPanel
    Friend WithEvents pnlEmployee As Common.ManagedPanel
    Friend WithEvents EmployeeList As EmployeeListPane
    Friend WithEvents EmployeeNavItem As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents GeneralNavItem As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents FocusProvider As Common.XPFocusProvider
    Friend WithEvents LaborerNameEditor As Framework.Gui.Editors.LaborerName
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.Navigation = New DevComponents.DotNetBar.ItemPanel
        Me.GeneralNavItem = New DevComponents.DotNetBar.ButtonItem
        Me.EmployeeNavItem = New DevComponents.DotNetBar.ButtonItem
        Me.PanelHost = New Common.PanelManager
        Me.GeneralPanel = New Common.ManagedPanel
        Me.LaborerNameEditor = New Framework.Gui.Editors.LaborerName
        Me.pnlEmployee = New Common.ManagedPanel
        Me.EmployeeList = New EmployeeListPane
        Me.FocusProvider = New Common.XPFocusProvider(Me.components)
        Me.PanelHost.SuspendLayout()
        Me.GeneralPanel.SuspendLayout()
        Me.pnlEmployee.SuspendLayout()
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
        Me.Navigation.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.GeneralNavItem, Me.EmployeeNavItem})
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
        'EmployeeNavItem
        '
        Me.EmployeeNavItem.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.EmployeeNavItem.Image = Resources2.GetBitmap82()
        Me.EmployeeNavItem.Name = "navEmployee"
        Me.EmployeeNavItem.Text = "Employees"
        '
        'PanelHost
        '
        Me.PanelHost.BackColor = System.Drawing.Color.White
        Me.PanelHost.Controls.Add(Me.GeneralPanel)
        Me.PanelHost.Controls.Add(Me.pnlEmployee)
        Me.PanelHost.Dock = System.Windows.Forms.DockStyle.Right
        Me.PanelHost.Location = New System.Drawing.Point(167, 3)
        Me.PanelHost.Name = "PanelManager1"
        Me.PanelHost.SelectedIndex = 0
        Me.PanelHost.SelectedPanel = Me.GeneralPanel
        Me.PanelHost.Size = New System.Drawing.Size(510, 494)
        Me.PanelHost.TabIndex = 1
        '
        'GeneralPanel
        '
        Me.GeneralPanel.Controls.Add(Me.LaborerNameEditor)
        Me.GeneralPanel.Location = New System.Drawing.Point(0, 0)
        Me.GeneralPanel.Name = "pnlGeneral"
        Me.GeneralPanel.Size = New System.Drawing.Size(510, 494)
        Me.GeneralPanel.Text = "General"
        '
        'LaborerNameEditor
        '
        Me.LaborerNameEditor.BackColor = System.Drawing.SystemColors.Window
        Me.LaborerNameEditor.BorderColor = System.Drawing.SystemColors.ActiveBorder
        Me.LaborerNameEditor.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LaborerNameEditor.Label = "First name is required"
        Me.LaborerNameEditor.LabelFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LaborerNameEditor.LabelForeColor = System.Drawing.SystemColors.ControlText
        Me.LaborerNameEditor.LabelOrientation = Common.LabelOrientation.Top
        Me.LaborerNameEditor.Location = New System.Drawing.Point(24, 32)
        Me.LaborerNameEditor.Multiline = False
        Me.LaborerNameEditor.Name = "LaborerNameEditor1"
        Me.LaborerNameEditor.Size = New System.Drawing.Size(400, 40)
        Me.LaborerNameEditor.TabIndex = 0
        '
        'pnlEmployee
        '
        Me.pnlEmployee.Controls.Add(Me.EmployeeList)
        Me.pnlEmployee.Location = New System.Drawing.Point(0, 0)
        Me.pnlEmployee.Name = "pnlEmployee"
        Me.pnlEmployee.Padding = New System.Windows.Forms.Padding(1)
        Me.pnlEmployee.Size = New System.Drawing.Size(0, 0)
        Me.pnlEmployee.Text = "Employees"
        '
        'EmployeeList
        '
        Me.EmployeeList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.EmployeeList.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.EmployeeList.Location = New System.Drawing.Point(1, 1)
        Me.EmployeeList.Name = "EmployeeListPane1"
        Me.EmployeeList.Size = New System.Drawing.Size(0, 0)
        Me.EmployeeList.TabIndex = 0
        '
        'LaborerForm2
        '
        Me.Controls.Add(Me.Navigation)
        Me.Controls.Add(Me.PanelHost)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.Name = "LaborerView"
        Me.Padding = New System.Windows.Forms.Padding(3)
        Me.Size = New System.Drawing.Size(680, 500)
        Me.PanelHost.ResumeLayout(False)
        Me.GeneralPanel.ResumeLayout(False)
        Me.pnlEmployee.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
