<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend NotInheritable Class GenderTypeView
    Inherits Framework.Gui.GenderTypeBaseView

    Friend WithEvents Navigation As DevComponents.DotNetBar.ItemPanel
    Friend WithEvents PanelManager1 As Common.PanelManager
    Friend WithEvents pnlGeneral As Common.ManagedPanel
    Friend WithEvents pnlApplicant As Common.ManagedPanel
    Friend WithEvents ApplicantListPane1 As ApplicantListPane
    Friend WithEvents navApplicant As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents pnlEmployee As Common.ManagedPanel
    Friend WithEvents EmployeeListPane1 As EmployeeListPane
    Friend WithEvents navEmployee As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents navGeneral As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents FocusProvider1 As Common.XPFocusProvider
    Friend WithEvents GenderTypeNameEditor1 As Framework.Gui.Editors.GenderTypeName

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Navigation = New DevComponents.DotNetBar.ItemPanel()
        Me.navGeneral = New DevComponents.DotNetBar.ButtonItem()
        Me.navApplicant = New DevComponents.DotNetBar.ButtonItem()
        Me.navEmployee = New DevComponents.DotNetBar.ButtonItem()
        Me.PanelManager1 = New Common.PanelManager()
        Me.pnlGeneral = New Common.ManagedPanel()
        Me.GenderTypeNameEditor1 = New Framework.Gui.Editors.GenderTypeName()
        Me.pnlApplicant = New Common.ManagedPanel()
        Me.ApplicantListPane1 = New ApplicantListPane()
        Me.pnlEmployee = New Common.ManagedPanel()
        Me.EmployeeListPane1 = New EmployeeListPane()
        Me.FocusProvider1 = New Common.XPFocusProvider(Me.components)
        Me.PanelManager1.SuspendLayout()
        Me.pnlGeneral.SuspendLayout()
        Me.pnlApplicant.SuspendLayout()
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
        Me.Navigation.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.navGeneral, Me.navApplicant, Me.navEmployee})
        Me.Navigation.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.Navigation.LicenseKey = ""
        Me.Navigation.Location = New System.Drawing.Point(5, 3)
        Me.Navigation.Name = ""
        Me.Navigation.Size = New System.Drawing.Size(150, 241)
        Me.Navigation.TabIndex = 0
        '
        'navGeneral
        '
        Me.navGeneral.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.navGeneral.Checked = True
        Me.navGeneral.Image = Resources2.GetBitmap39()
        Me.navGeneral.Name = ""
        Me.navGeneral.Text = ""
        '
        'navApplicant
        '
        Me.navApplicant.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.navApplicant.Image = Resources2.GetBitmap82()
        Me.navApplicant.Name = ""
        Me.navApplicant.Text = ""
        '
        'navEmployee
        '
        Me.navEmployee.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.navEmployee.Image = Resources2.GetBitmap80()
        Me.navEmployee.Name = ""
        Me.navEmployee.Text = ""
        '
        'PanelManager1
        '
        Me.PanelManager1.BackColor = System.Drawing.Color.White
        Me.PanelManager1.Controls.Add(Me.pnlGeneral)
        Me.PanelManager1.Controls.Add(Me.pnlApplicant)
        Me.PanelManager1.Controls.Add(Me.pnlEmployee)
        Me.PanelManager1.Dock = System.Windows.Forms.DockStyle.Right
        Me.PanelManager1.Location = New System.Drawing.Point(167, 3)
        Me.PanelManager1.Name = ""
        Me.PanelManager1.SelectedIndex = 0
        Me.PanelManager1.SelectedPanel = Me.pnlGeneral
        Me.PanelManager1.Size = New System.Drawing.Size(510, 494)
        Me.PanelManager1.TabIndex = 1
        '
        'pnlGeneral
        '
        Me.pnlGeneral.Controls.Add(Me.GenderTypeNameEditor1)
        Me.pnlGeneral.Location = New System.Drawing.Point(0, 0)
        Me.pnlGeneral.Name = ""
        Me.pnlGeneral.Size = New System.Drawing.Size(510, 494)
        Me.pnlGeneral.Text = ""
        '
        'GenderTypeNameEditor1
        '
        Me.GenderTypeNameEditor1.BackColor = System.Drawing.SystemColors.Window
        Me.GenderTypeNameEditor1.BorderColor = System.Drawing.SystemColors.ActiveBorder
        Me.GenderTypeNameEditor1.Font = New System.Drawing.Font("", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GenderTypeNameEditor1.Label = ""
        Me.GenderTypeNameEditor1.LabelFont = New System.Drawing.Font("", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GenderTypeNameEditor1.LabelForeColor = System.Drawing.SystemColors.ControlText
        Me.GenderTypeNameEditor1.LabelOrientation = Common.LabelOrientation.Top
        Me.GenderTypeNameEditor1.Location = New System.Drawing.Point(26, 32)
        Me.GenderTypeNameEditor1.Multiline = False
        Me.GenderTypeNameEditor1.Name = ""
        Me.GenderTypeNameEditor1.Size = New System.Drawing.Size(275, 40)
        Me.GenderTypeNameEditor1.TabIndex = 0
        '
        'pnlApplicant
        '
        Me.pnlApplicant.Controls.Add(Me.ApplicantListPane1)
        Me.pnlApplicant.Location = New System.Drawing.Point(0, 0)
        Me.pnlApplicant.Name = ""
        Me.pnlApplicant.Padding = New System.Windows.Forms.Padding(1)
        Me.pnlApplicant.Size = New System.Drawing.Size(0, 0)
        Me.pnlApplicant.Text = ""
        '
        'ApplicantListPane1
        '
        Me.ApplicantListPane1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ApplicantListPane1.Font = New System.Drawing.Font("", 8.25!)
        Me.ApplicantListPane1.Location = New System.Drawing.Point(1, 1)
        Me.ApplicantListPane1.Name = ""
        Me.ApplicantListPane1.Size = New System.Drawing.Size(0, 0)
        Me.ApplicantListPane1.TabIndex = 0
        '
        'pnlEmployee
        '
        Me.pnlEmployee.Controls.Add(Me.EmployeeListPane1)
        Me.pnlEmployee.Location = New System.Drawing.Point(0, 0)
        Me.pnlEmployee.Name = ""
        Me.pnlEmployee.Padding = New System.Windows.Forms.Padding(1)
        Me.pnlEmployee.Size = New System.Drawing.Size(0, 0)
        Me.pnlEmployee.Text = ""
        '
        'EmployeeListPane1
        '
        Me.EmployeeListPane1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.EmployeeListPane1.Font = New System.Drawing.Font("", 8.25!)
        Me.EmployeeListPane1.Location = New System.Drawing.Point(1, 1)
        Me.EmployeeListPane1.Name = ""
        Me.EmployeeListPane1.Size = New System.Drawing.Size(0, 0)
        Me.EmployeeListPane1.TabIndex = 0
        '
        'GenderTypeView
        '
        Me.Controls.Add(Me.Navigation)
        Me.Controls.Add(Me.PanelManager1)
        Me.Font = New System.Drawing.Font("", 8.25!)
        Me.Name = ""
        Me.Padding = New System.Windows.Forms.Padding(3)
        Me.Size = New System.Drawing.Size(680, 500)
        Me.PanelManager1.ResumeLayout(False)
        Me.pnlGeneral.ResumeLayout(False)
        Me.pnlApplicant.ResumeLayout(False)
        Me.pnlEmployee.ResumeLayout(False)
        Me.ResumeLayout(False)
    End Sub

End Class
