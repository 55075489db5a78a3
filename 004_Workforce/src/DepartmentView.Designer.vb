<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend NotInheritable Class DepartmentView
    Inherits Framework.Gui.DepartmentBaseView

    Friend WithEvents Navigation As DevComponents.DotNetBar.ItemPanel
    Friend WithEvents PanelManager1 As Common.PanelManager
    Friend WithEvents pnlGeneral As Common.ManagedPanel
    Friend WithEvents pnlApplication As Common.ManagedPanel
    Friend WithEvents ApplicationListPane1 As ApplicationListPane
    Friend WithEvents navApplication As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents pnlEmployee As Common.ManagedPanel
    Friend WithEvents EmployeeListPane1 As EmployeeListPane
    Friend WithEvents navEmployee As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents pnlPlan As Common.ManagedPanel
    Friend WithEvents PlanListPane1 As PlanListPane
    Friend WithEvents navPlan As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents navGeneral As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents FocusProvider1 As Common.XPFocusProvider
    Friend WithEvents DepartmentDescriptionEditor1 As Framework.Gui.Editors.DepartmentDescription
    Friend WithEvents DepartmentLocationIDEditor1 As Framework.Gui.Editors.DepartmentLocationID
    Friend WithEvents DepartmentNameEditor1 As Framework.Gui.Editors.DepartmentName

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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.Navigation = New DevComponents.DotNetBar.ItemPanel
        Me.navGeneral = New DevComponents.DotNetBar.ButtonItem
        Me.navApplication = New DevComponents.DotNetBar.ButtonItem
        Me.navEmployee = New DevComponents.DotNetBar.ButtonItem
        Me.navPlan = New DevComponents.DotNetBar.ButtonItem
        Me.PanelManager1 = New Common.PanelManager
        Me.pnlGeneral = New Common.ManagedPanel
        Me.DepartmentDescriptionEditor1 = New Framework.Gui.Editors.DepartmentDescription
        Me.DepartmentLocationIDEditor1 = New Framework.Gui.Editors.DepartmentLocationID
        Me.DepartmentNameEditor1 = New Framework.Gui.Editors.DepartmentName
        Me.pnlApplication = New Common.ManagedPanel
        Me.ApplicationListPane1 = New ApplicationListPane
        Me.pnlEmployee = New Common.ManagedPanel
        Me.EmployeeListPane1 = New EmployeeListPane
        Me.pnlPlan = New Common.ManagedPanel
        Me.PlanListPane1 = New PlanListPane
        Me.FocusProvider1 = New Common.XPFocusProvider(Me.components)
        Me.PanelManager1.SuspendLayout()
        Me.pnlGeneral.SuspendLayout()
        Me.pnlApplication.SuspendLayout()
        Me.pnlEmployee.SuspendLayout()
        Me.pnlPlan.SuspendLayout()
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
        Me.Navigation.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.navGeneral, Me.navApplication, Me.navEmployee, Me.navPlan})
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
        Me.navGeneral.Text = "General"
        '
        'navApplication
        '
        Me.navApplication.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.navApplication.Image = Resources2.GetBitmap82()
        Me.navApplication.Name = "navApplication"
        Me.navApplication.Text = "Application"
        '
        'navEmployee
        '
        Me.navEmployee.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.navEmployee.Image = Resources2.GetBitmap80()
        Me.navEmployee.Name = "navEmployee"
        Me.navEmployee.Text = "Employee"
        '
        'navPlan
        '
        Me.navPlan.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.navPlan.Image = Resources2.GetBitmap19()
        Me.navPlan.Name = "navPlan"
        Me.navPlan.Text = "Plan"
        '
        'PanelManager1
        '
        Me.PanelManager1.BackColor = System.Drawing.Color.White
        Me.PanelManager1.Controls.Add(Me.pnlGeneral)
        Me.PanelManager1.Controls.Add(Me.pnlApplication)
        Me.PanelManager1.Controls.Add(Me.pnlEmployee)
        Me.PanelManager1.Controls.Add(Me.pnlPlan)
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
        Me.pnlGeneral.Controls.Add(Me.DepartmentDescriptionEditor1)
        Me.pnlGeneral.Controls.Add(Me.DepartmentLocationIDEditor1)
        Me.pnlGeneral.Controls.Add(Me.DepartmentNameEditor1)
        Me.pnlGeneral.Location = New System.Drawing.Point(0, 0)
        Me.pnlGeneral.Name = "pnlGeneral"
        Me.pnlGeneral.Size = New System.Drawing.Size(510, 494)
        Me.pnlGeneral.Text = "pnlGeneral"
        '
        'DepartmentDescriptionEditor1
        '
        Me.DepartmentDescriptionEditor1.BackColor = System.Drawing.SystemColors.Window
        Me.DepartmentDescriptionEditor1.BorderColor = System.Drawing.SystemColors.ActiveBorder
        Me.DepartmentDescriptionEditor1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DepartmentDescriptionEditor1.Label = "Description"
        Me.DepartmentDescriptionEditor1.LabelFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DepartmentDescriptionEditor1.LabelForeColor = System.Drawing.SystemColors.ControlText
        Me.DepartmentDescriptionEditor1.LabelOrientation = Common.LabelOrientation.Left
        Me.DepartmentDescriptionEditor1.Location = New System.Drawing.Point(38, 159)
        Me.DepartmentDescriptionEditor1.Multiline = True
        Me.DepartmentDescriptionEditor1.Name = "DepartmentDescriptionEditor1"
        Me.DepartmentDescriptionEditor1.Size = New System.Drawing.Size(375, 116)
        Me.DepartmentDescriptionEditor1.TabIndex = 2
        '
        'DepartmentLocationIDEditor1
        '
        Me.DepartmentLocationIDEditor1.AllowDrop = True
        Me.DepartmentLocationIDEditor1.BackColor = System.Drawing.SystemColors.Window
        Me.DepartmentLocationIDEditor1.BorderColor = System.Drawing.SystemColors.ActiveBorder
        Me.DepartmentLocationIDEditor1.Enabled = True
        Me.DepartmentLocationIDEditor1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DepartmentLocationIDEditor1.Label = "Location"
        Me.DepartmentLocationIDEditor1.LabelFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DepartmentLocationIDEditor1.LabelForeColor = System.Drawing.SystemColors.ControlText
        Me.DepartmentLocationIDEditor1.LabelOrientation = Common.LabelOrientation.Left
        Me.DepartmentLocationIDEditor1.Location = New System.Drawing.Point(38, 35)
        Me.DepartmentLocationIDEditor1.Name = "DepartmentLocationIDEditor1"
        Me.DepartmentLocationIDEditor1.SelectedValue = 0
        Me.DepartmentLocationIDEditor1.Size = New System.Drawing.Size(375, 40)
        Me.DepartmentLocationIDEditor1.TabIndex = 0
        '
        'DepartmentNameEditor1
        '
        Me.DepartmentNameEditor1.BackColor = System.Drawing.SystemColors.Window
        Me.DepartmentNameEditor1.BorderColor = System.Drawing.SystemColors.ActiveBorder
        Me.DepartmentNameEditor1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DepartmentNameEditor1.Label = "Name"
        Me.DepartmentNameEditor1.LabelFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DepartmentNameEditor1.LabelForeColor = System.Drawing.SystemColors.ControlText
        Me.DepartmentNameEditor1.LabelOrientation = Common.LabelOrientation.Left
        Me.DepartmentNameEditor1.Location = New System.Drawing.Point(38, 94)
        Me.DepartmentNameEditor1.Multiline = False
        Me.DepartmentNameEditor1.Name = "DepartmentNameEditor1"
        Me.DepartmentNameEditor1.Size = New System.Drawing.Size(375, 40)
        Me.DepartmentNameEditor1.TabIndex = 1
        '
        'pnlApplication
        '
        Me.pnlApplication.Controls.Add(Me.ApplicationListPane1)
        Me.pnlApplication.Location = New System.Drawing.Point(0, 0)
        Me.pnlApplication.Name = "pnlApplication"
        Me.pnlApplication.Padding = New System.Windows.Forms.Padding(1)
        Me.pnlApplication.Size = New System.Drawing.Size(0, 0)
        Me.pnlApplication.Text = "Application"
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
        Me.pnlEmployee.Text = "Employee"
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
        'pnlPlan
        '
        Me.pnlPlan.Controls.Add(Me.PlanListPane1)
        Me.pnlPlan.Location = New System.Drawing.Point(0, 0)
        Me.pnlPlan.Name = "pnlPlan"
        Me.pnlPlan.Padding = New System.Windows.Forms.Padding(1)
        Me.pnlPlan.Size = New System.Drawing.Size(0, 0)
        Me.pnlPlan.Text = "Plan"
        '
        'PlanListPane1
        '
        Me.PlanListPane1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PlanListPane1.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.PlanListPane1.Location = New System.Drawing.Point(1, 1)
        Me.PlanListPane1.Name = "PlanListPane1"
        Me.PlanListPane1.Size = New System.Drawing.Size(0, 0)
        Me.PlanListPane1.TabIndex = 0
        '
        'DepartmentView
        '
        Me.Controls.Add(Me.Navigation)
        Me.Controls.Add(Me.PanelManager1)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.Name = "DepartmentDetailsView"
        Me.Padding = New System.Windows.Forms.Padding(3)
        Me.Size = New System.Drawing.Size(680, 500)
        Me.PanelManager1.ResumeLayout(False)
        Me.pnlGeneral.ResumeLayout(False)
        Me.pnlApplication.ResumeLayout(False)
        Me.pnlEmployee.ResumeLayout(False)
        Me.pnlPlan.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
