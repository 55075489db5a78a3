<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend NotInheritable Class PositionDetailView
    Inherits Framework.Gui.PositionBaseView

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso Not components Is Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container

        Me.Navigation = New DevComponents.DotNetBar.ItemPanel
        Me.navGeneral = New DevComponents.DotNetBar.ButtonItem
        Me.navApplication = New DevComponents.DotNetBar.ButtonItem
        Me.navEmployee = New DevComponents.DotNetBar.ButtonItem
        Me.navSuccession = New DevComponents.DotNetBar.ButtonItem
        Me.PanelManager1 = New Common.PanelManager
        Me.pnlGeneral = New Common.ManagedPanel
        Me.PositionBaseSalaryEditor1 = New Framework.Gui.Editors.PositionBaseSalary
        Me.PositionDescriptionEditor1 = New Framework.Gui.Editors.PositionDescription
        Me.PositionGradeEditor1 = New Framework.Gui.Editors.PositionGrade
        Me.PositionNameEditor1 = New Framework.Gui.Editors.PositionName
        Me.PositionPointsEditor1 = New Framework.Gui.Editors.PositionPoints
        Me.pnlApplication = New Common.ManagedPanel
        Me.ApplicationListPane1 = New ApplicationListPane
        Me.pnlEmployee = New Common.ManagedPanel
        Me.EmployeeListPane1 = New EmployeeListPane
        Me.pnlSuccession = New Common.ManagedPanel
        Me.SuccessionListPane1 = New SuccessionListPane
        Me.FocusProvider1 = New Common.XPFocusProvider(Me.components)
        Me.PanelManager1.SuspendLayout()
        Me.pnlGeneral.SuspendLayout()
        Me.pnlApplication.SuspendLayout()
        Me.pnlEmployee.SuspendLayout()
        Me.pnlSuccession.SuspendLayout()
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
        Me.Navigation.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.navGeneral, Me.navApplication, Me.navEmployee, Me.navSuccession})
        Me.Navigation.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.Navigation.LicenseKey = "F962CEC7-CD8F-4911-A9E9-CAADC26B4555"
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
        Me.navGeneral.Name = "navGeneral"
        Me.navGeneral.Text = "General"
        '
        'navApplication
        '
        Me.navApplication.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.navApplication.Image = CType(Resources2.GetBitmap82(), System.Drawing.Image)
        Me.navApplication.Name = "navApplication"
        Me.navApplication.Text = "Applications"
        '
        'navEmployee
        '
        Me.navEmployee.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.navEmployee.Image = CType(Resources2.GetBitmap80(), System.Drawing.Image)
        Me.navEmployee.Name = "navEmployee"
        Me.navEmployee.Text = "Employees"
        '
        'navSuccession
        '
        Me.navSuccession.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.navSuccession.Image = CType(Resources2.GetBitmap19(), System.Drawing.Image)
        Me.navSuccession.Name = "navSuccession"
        Me.navSuccession.Text = "Succession"
        '
        'PanelManager1
        '
        Me.PanelManager1.BackColor = System.Drawing.Color.White
        Me.PanelManager1.Controls.Add(Me.pnlGeneral)
        Me.PanelManager1.Controls.Add(Me.pnlApplication)
        Me.PanelManager1.Controls.Add(Me.pnlEmployee)
        Me.PanelManager1.Controls.Add(Me.pnlSuccession)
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
        Me.pnlGeneral.Controls.Add(Me.PositionBaseSalaryEditor1)
        Me.pnlGeneral.Controls.Add(Me.PositionDescriptionEditor1)
        Me.pnlGeneral.Controls.Add(Me.PositionGradeEditor1)
        Me.pnlGeneral.Controls.Add(Me.PositionNameEditor1)
        Me.pnlGeneral.Controls.Add(Me.PositionPointsEditor1)
        Me.pnlGeneral.Location = New System.Drawing.Point(0, 0)
        Me.pnlGeneral.Name = "pnlGeneral"
        Me.pnlGeneral.Size = New System.Drawing.Size(510, 494)
        Me.pnlGeneral.Text = "General"
        '
        'PositionBaseSalaryEditor1
        '
        Me.PositionBaseSalaryEditor1.AllowDrop = True
        Me.PositionBaseSalaryEditor1.BackColor = System.Drawing.SystemColors.Window
        Me.PositionBaseSalaryEditor1.BorderColor = System.Drawing.SystemColors.ActiveBorder
        Me.PositionBaseSalaryEditor1.DecimalPlaces = 2
        Me.PositionBaseSalaryEditor1.Enabled = True
        Me.PositionBaseSalaryEditor1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PositionBaseSalaryEditor1.Increment = New Decimal(New Integer() {5000, 0, 0, 0})
        Me.PositionBaseSalaryEditor1.Label = "Salary:"
        Me.PositionBaseSalaryEditor1.LabelFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PositionBaseSalaryEditor1.LabelForeColor = System.Drawing.SystemColors.ControlText
        Me.PositionBaseSalaryEditor1.LabelOrientation = Common.LabelOrientation.Left
        Me.PositionBaseSalaryEditor1.Location = New System.Drawing.Point(34, 334)
        Me.PositionBaseSalaryEditor1.Maximum = New Decimal(New Integer() {276447231, 23283, 0, 0})
        Me.PositionBaseSalaryEditor1.Minimum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.PositionBaseSalaryEditor1.Name = "PositionBaseSalaryEditor1"
        Me.PositionBaseSalaryEditor1.Size = New System.Drawing.Size(185, 40)
        Me.PositionBaseSalaryEditor1.TabIndex = 4
        Me.PositionBaseSalaryEditor1.ThousandsSeparator = True
        Me.PositionBaseSalaryEditor1.Value = New Decimal(New Integer() {5000, 0, 0, 0})
        '
        'PositionDescriptionEditor1
        '
        Me.PositionDescriptionEditor1.BackColor = System.Drawing.SystemColors.Window
        Me.PositionDescriptionEditor1.BorderColor = System.Drawing.SystemColors.ActiveBorder
        Me.PositionDescriptionEditor1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PositionDescriptionEditor1.Label = "Description:"
        Me.PositionDescriptionEditor1.LabelFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PositionDescriptionEditor1.LabelForeColor = System.Drawing.SystemColors.ControlText
        Me.PositionDescriptionEditor1.LabelOrientation = Common.LabelOrientation.Left
        Me.PositionDescriptionEditor1.Location = New System.Drawing.Point(34, 92)
        Me.PositionDescriptionEditor1.Multiline = True
        Me.PositionDescriptionEditor1.Name = "PositionDescriptionEditor1"
        Me.PositionDescriptionEditor1.Size = New System.Drawing.Size(368, 102)
        Me.PositionDescriptionEditor1.TabIndex = 1
        '
        'PositionGradeEditor1
        '
        Me.PositionGradeEditor1.AllowDrop = True
        Me.PositionGradeEditor1.BackColor = System.Drawing.SystemColors.Window
        Me.PositionGradeEditor1.BorderColor = System.Drawing.SystemColors.ActiveBorder
        Me.PositionGradeEditor1.DecimalPlaces = 2
        Me.PositionGradeEditor1.Enabled = True
        Me.PositionGradeEditor1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PositionGradeEditor1.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.PositionGradeEditor1.Label = "Grade:"
        Me.PositionGradeEditor1.LabelFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PositionGradeEditor1.LabelForeColor = System.Drawing.SystemColors.ControlText
        Me.PositionGradeEditor1.LabelOrientation = Common.LabelOrientation.Left
        Me.PositionGradeEditor1.Location = New System.Drawing.Point(34, 274)
        Me.PositionGradeEditor1.Maximum = New Decimal(New Integer() {276447231, 23283, 0, 0})
        Me.PositionGradeEditor1.Minimum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.PositionGradeEditor1.Name = "PositionGradeEditor1"
        Me.PositionGradeEditor1.Size = New System.Drawing.Size(185, 40)
        Me.PositionGradeEditor1.TabIndex = 3
        Me.PositionGradeEditor1.ThousandsSeparator = True
        Me.PositionGradeEditor1.Value = New Decimal(New Integer() {25, 0, 0, 0})
        '
        'PositionNameEditor1
        '
        Me.PositionNameEditor1.BackColor = System.Drawing.SystemColors.Window
        Me.PositionNameEditor1.BorderColor = System.Drawing.SystemColors.ActiveBorder
        Me.PositionNameEditor1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PositionNameEditor1.Label = "Name:"
        Me.PositionNameEditor1.LabelFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PositionNameEditor1.LabelForeColor = System.Drawing.SystemColors.ControlText
        Me.PositionNameEditor1.LabelOrientation = Common.LabelOrientation.Left
        Me.PositionNameEditor1.Location = New System.Drawing.Point(34, 32)
        Me.PositionNameEditor1.Multiline = False
        Me.PositionNameEditor1.Name = "PositionNameEditor1"
        Me.PositionNameEditor1.Size = New System.Drawing.Size(368, 41)
        Me.PositionNameEditor1.TabIndex = 0
        '
        'PositionPointsEditor1
        '
        Me.PositionPointsEditor1.AllowDrop = True
        Me.PositionPointsEditor1.BackColor = System.Drawing.SystemColors.Window
        Me.PositionPointsEditor1.BorderColor = System.Drawing.SystemColors.ActiveBorder
        Me.PositionPointsEditor1.DecimalPlaces = 2
        Me.PositionPointsEditor1.Enabled = True
        Me.PositionPointsEditor1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PositionPointsEditor1.Increment = New Decimal(New Integer() {100, 0, 0, 0})
        Me.PositionPointsEditor1.Label = "Points:"
        Me.PositionPointsEditor1.LabelFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PositionPointsEditor1.LabelForeColor = System.Drawing.SystemColors.ControlText
        Me.PositionPointsEditor1.LabelOrientation = Common.LabelOrientation.Left
        Me.PositionPointsEditor1.Location = New System.Drawing.Point(34, 212)
        Me.PositionPointsEditor1.Maximum = New Decimal(New Integer() {276447231, 23283, 0, 0})
        Me.PositionPointsEditor1.Minimum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.PositionPointsEditor1.Name = "PositionPointsEditor1"
        Me.PositionPointsEditor1.Size = New System.Drawing.Size(185, 40)
        Me.PositionPointsEditor1.TabIndex = 2
        Me.PositionPointsEditor1.ThousandsSeparator = True
        Me.PositionPointsEditor1.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'pnlApplication
        '
        Me.pnlApplication.Controls.Add(Me.ApplicationListPane1)
        Me.pnlApplication.Location = New System.Drawing.Point(0, 0)
        Me.pnlApplication.Name = "pnlApplication"
        Me.pnlApplication.Padding = New System.Windows.Forms.Padding(1)
        Me.pnlApplication.Size = New System.Drawing.Size(0, 0)
        Me.pnlApplication.Text = "Applications"
        '
        'ApplicationListPane1
        '
        Me.ApplicationListPane1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ApplicationListPane1.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.ApplicationListPane1.Location = New System.Drawing.Point(1, 1)
        Me.ApplicationListPane1.Name = "ApplicationListPane1"
        Me.ApplicationListPane1.Size = New System.Drawing.Size(0, 0)
        Me.ApplicationListPane1.TabIndex = 0
        '
        'pnlEmployee
        '
        Me.pnlEmployee.Controls.Add(Me.EmployeeListPane1)
        Me.pnlEmployee.Location = New System.Drawing.Point(0, 0)
        Me.pnlEmployee.Name = "pnlEmployee"
        Me.pnlEmployee.Padding = New System.Windows.Forms.Padding(1)
        Me.pnlEmployee.Size = New System.Drawing.Size(0, 0)
        Me.pnlEmployee.Text = "Employees"
        '
        'EmployeeListPane1
        '
        Me.EmployeeListPane1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.EmployeeListPane1.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.EmployeeListPane1.Location = New System.Drawing.Point(1, 1)
        Me.EmployeeListPane1.Name = "EmployeeListPane1"
        Me.EmployeeListPane1.Size = New System.Drawing.Size(0, 0)
        Me.EmployeeListPane1.TabIndex = 0
        '
        'pnlSuccession
        '
        Me.pnlSuccession.Controls.Add(Me.SuccessionListPane1)
        Me.pnlSuccession.Location = New System.Drawing.Point(0, 0)
        Me.pnlSuccession.Name = "pnlSuccession"
        Me.pnlSuccession.Padding = New System.Windows.Forms.Padding(1)
        Me.pnlSuccession.Size = New System.Drawing.Size(0, 0)
        Me.pnlSuccession.Text = "Succession"
        '
        'SuccessionListPane1
        '
        Me.SuccessionListPane1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SuccessionListPane1.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.SuccessionListPane1.Location = New System.Drawing.Point(1, 1)
        Me.SuccessionListPane1.Name = "SuccessionListPane1"
        Me.SuccessionListPane1.Size = New System.Drawing.Size(0, 0)
        Me.SuccessionListPane1.TabIndex = 0
        '
        'FocusProvider1
        '
        '
        'PositionDetailView
        '
        Me.Controls.Add(Me.Navigation)
        Me.Controls.Add(Me.PanelManager1)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.Name = "PositionView"
        Me.Padding = New System.Windows.Forms.Padding(3)
        Me.Size = New System.Drawing.Size(680, 500)
        Me.PanelManager1.ResumeLayout(False)
        Me.pnlGeneral.ResumeLayout(False)
        Me.pnlApplication.ResumeLayout(False)
        Me.pnlEmployee.ResumeLayout(False)
        Me.pnlSuccession.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Navigation As DevComponents.DotNetBar.ItemPanel
    Friend WithEvents PanelManager1 As Common.PanelManager
    Friend WithEvents pnlGeneral As Common.ManagedPanel
    Friend WithEvents pnlApplication As Common.ManagedPanel
    Friend WithEvents ApplicationListPane1 As ApplicationListPane
    Friend WithEvents navApplication As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents pnlEmployee As Common.ManagedPanel
    Friend WithEvents EmployeeListPane1 As EmployeeListPane
    Friend WithEvents navEmployee As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents pnlSuccession As Common.ManagedPanel
    Friend WithEvents SuccessionListPane1 As SuccessionListPane
    Friend WithEvents navSuccession As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents navGeneral As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents FocusProvider1 As Common.XPFocusProvider
    Friend WithEvents PositionBaseSalaryEditor1 As Framework.Gui.Editors.PositionBaseSalary
    Friend WithEvents PositionDescriptionEditor1 As Framework.Gui.Editors.PositionDescription
    Friend WithEvents PositionGradeEditor1 As Framework.Gui.Editors.PositionGrade
    Friend WithEvents PositionNameEditor1 As Framework.Gui.Editors.PositionName
    Friend WithEvents PositionPointsEditor1 As Framework.Gui.Editors.PositionPoints

End Class
