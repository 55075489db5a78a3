<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ReferenceDetailView
    Inherits Framework.Gui.ReferenceBaseView

    'Form overrides dispose to clean up the component list.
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
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.Navigation = New DevComponents.DotNetBar.ItemPanel
        Me.navGeneral = New DevComponents.DotNetBar.ButtonItem
        Me.navApplicant = New DevComponents.DotNetBar.ButtonItem
        Me.navEmployee = New DevComponents.DotNetBar.ButtonItem
        Me.PanelManager1 = New Common.PanelManager
        Me.pnlGeneral = New Common.ManagedPanel
        Me.ReferenceNameEditor1 = New Framework.Gui.Editors.ReferenceName
        Me.ReferenceNotesEditor1 = New Framework.Gui.Editors.ReferenceNotes
        Me.pnlApplicant = New Common.ManagedPanel
        Me.ApplicantListPane1 = New ApplicantListPane
        Me.pnlEmployee = New Common.ManagedPanel
        Me.EmployeeListPane1 = New EmployeeListPane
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
        Me.Navigation.LicenseKey = "F962CEC7-CD8F-4911-A9E9-CAD74FD7F103"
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
        'navApplicant
        '
        Me.navApplicant.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.navApplicant.Image = CType(Resources2.GetBitmap82(), System.Drawing.Image)
        Me.navApplicant.Name = "navApplicant"
        Me.navApplicant.Text = "Applicants"
        '
        'navEmployee
        '
        Me.navEmployee.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.navEmployee.Image = CType(Resources2.GetBitmap80(), System.Drawing.Image)
        Me.navEmployee.Name = "navEmployee"
        Me.navEmployee.Text = "Employees"
        '
        'PanelManager1
        '
        Me.PanelManager1.BackColor = System.Drawing.Color.White
        Me.PanelManager1.Controls.Add(Me.pnlGeneral)
        Me.PanelManager1.Controls.Add(Me.pnlApplicant)
        Me.PanelManager1.Controls.Add(Me.pnlEmployee)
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
        Me.pnlGeneral.Controls.Add(Me.ReferenceNameEditor1)
        Me.pnlGeneral.Controls.Add(Me.ReferenceNotesEditor1)
        Me.pnlGeneral.Location = New System.Drawing.Point(0, 0)
        Me.pnlGeneral.Name = "pnlGeneral"
        Me.pnlGeneral.Size = New System.Drawing.Size(510, 494)
        Me.pnlGeneral.Text = "General"
        '
        'ReferenceNameEditor1
        '
        Me.ReferenceNameEditor1.BackColor = System.Drawing.SystemColors.Window
        Me.ReferenceNameEditor1.BorderColor = System.Drawing.SystemColors.ActiveBorder
        Me.ReferenceNameEditor1.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ReferenceNameEditor1.Label = "Name"
        Me.ReferenceNameEditor1.LabelFont = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ReferenceNameEditor1.LabelForeColor = System.Drawing.SystemColors.ControlText
        Me.ReferenceNameEditor1.LabelOrientation = Common.LabelOrientation.Vertical
        Me.ReferenceNameEditor1.Location = New System.Drawing.Point(22, 19)
        Me.ReferenceNameEditor1.Multiline = False
        Me.ReferenceNameEditor1.Name = "ReferenceNameEditor1"
        Me.ReferenceNameEditor1.Size = New System.Drawing.Size(363, 40)
        Me.ReferenceNameEditor1.TabIndex = 0
        '
        'ReferenceNotesEditor1
        '
        Me.ReferenceNotesEditor1.BackColor = System.Drawing.SystemColors.Window
        Me.ReferenceNotesEditor1.BorderColor = System.Drawing.SystemColors.ActiveBorder
        Me.ReferenceNotesEditor1.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ReferenceNotesEditor1.Label = "Notes"
        Me.ReferenceNotesEditor1.LabelFont = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ReferenceNotesEditor1.LabelForeColor = System.Drawing.SystemColors.ControlText
        Me.ReferenceNotesEditor1.LabelOrientation = Common.LabelOrientation.Vertical
        Me.ReferenceNotesEditor1.Location = New System.Drawing.Point(22, 87)
        Me.ReferenceNotesEditor1.Multiline = True
        Me.ReferenceNotesEditor1.Name = "ReferenceNotesEditor1"
        Me.ReferenceNotesEditor1.Size = New System.Drawing.Size(324, 114)
        Me.ReferenceNotesEditor1.TabIndex = 1
        '
        'pnlApplicant
        '
        Me.pnlApplicant.Controls.Add(Me.ApplicantListPane1)
        Me.pnlApplicant.Location = New System.Drawing.Point(0, 0)
        Me.pnlApplicant.Name = "pnlApplicant"
        Me.pnlApplicant.Padding = New System.Windows.Forms.Padding(1)
        Me.pnlApplicant.Size = New System.Drawing.Size(0, 0)
        Me.pnlApplicant.Text = "Applicants"
        '
        'ApplicantListPane1
        '
        Me.ApplicantListPane1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ApplicantListPane1.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.ApplicantListPane1.Location = New System.Drawing.Point(1, 1)
        Me.ApplicantListPane1.Name = "ApplicantListPane1"
        Me.ApplicantListPane1.Size = New System.Drawing.Size(0, 0)
        Me.ApplicantListPane1.TabIndex = 0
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
        Me.EmployeeListPane1.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.EmployeeListPane1.Location = New System.Drawing.Point(1, 1)
        Me.EmployeeListPane1.Name = "EmployeeListPane1"
        Me.EmployeeListPane1.Size = New System.Drawing.Size(0, 0)
        Me.EmployeeListPane1.TabIndex = 0
        '
        'ReferenceDetailView
        '
        Me.Controls.Add(Me.Navigation)
        Me.Controls.Add(Me.PanelManager1)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.Name = "ReferenceDetailView"
        Me.Padding = New System.Windows.Forms.Padding(3)
        Me.Size = New System.Drawing.Size(680, 500)
        Me.PanelManager1.ResumeLayout(False)
        Me.pnlGeneral.ResumeLayout(False)
        Me.pnlApplicant.ResumeLayout(False)
        Me.pnlEmployee.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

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
    Friend WithEvents ReferenceNameEditor1 As Framework.Gui.Editors.ReferenceName
    Friend WithEvents ReferenceNotesEditor1 As Framework.Gui.Editors.ReferenceNotes
End Class
