<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DistrictView
    Inherits Framework.Gui.DistrictBaseView

#Region "Windows Form Designer generated code"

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
        Me.navApplicant = New DevComponents.DotNetBar.ButtonItem
        Me.navCompany = New DevComponents.DotNetBar.ButtonItem
        Me.navEmployee = New DevComponents.DotNetBar.ButtonItem
        Me.PanelManager1 = New Common.PanelManager
        Me.pnlGeneral = New Common.ManagedPanel
        Me.DistrictCountryIDEditor1 = New Framework.Gui.Editors.DistrictCountryID
        Me.DistrictNameEditor1 = New Framework.Gui.Editors.DistrictName
        Me.DistrictShortNameEditor1 = New Framework.Gui.Editors.DistrictShortName
        Me.pnlApplicant = New Common.ManagedPanel
        Me.ApplicantListPane1 = New ApplicantListPane
        Me.pnlCompany = New Common.ManagedPanel
        Me.CompanyListPane1 = New CompanyListPane
        Me.pnlEmployee = New Common.ManagedPanel
        Me.EmployeeListPane1 = New EmployeeListPane
        Me.FocusProvider1 = New Common.XPFocusProvider(Me.components)
        Me.PanelManager1.SuspendLayout()
        Me.pnlGeneral.SuspendLayout()
        Me.pnlApplicant.SuspendLayout()
        Me.pnlCompany.SuspendLayout()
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
        Me.Navigation.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.navGeneral, Me.navApplicant, Me.navCompany, Me.navEmployee})
        Me.Navigation.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.Navigation.LicenseKey = "F962CEC7-CD8F-4911-A9E9-CAD135DABAC9"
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
        Me.navGeneral.Text = "Ge&neral"
        '
        'navApplicant
        '
        Me.navApplicant.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.navApplicant.Image = Resources2.GetBitmap82()
        Me.navApplicant.Name = "navApplicant"
        Me.navApplicant.Text = "&Applicant"
        '
        'navCompany
        '
        Me.navCompany.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.navCompany.Image = Resources2.GetBitmap80()
        Me.navCompany.Name = "navCompany"
        Me.navCompany.Text = "C&ompany"
        '
        'navEmployee
        '
        Me.navEmployee.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.navEmployee.Image = Resources2.GetBitmap19()
        Me.navEmployee.Name = "navEmployee"
        Me.navEmployee.Text = "E&mployee"
        '
        'PanelManager1
        '
        Me.PanelManager1.BackColor = System.Drawing.Color.White
        Me.PanelManager1.Controls.Add(Me.pnlGeneral)
        Me.PanelManager1.Controls.Add(Me.pnlApplicant)
        Me.PanelManager1.Controls.Add(Me.pnlCompany)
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
        Me.pnlGeneral.Controls.Add(Me.DistrictCountryIDEditor1)
        Me.pnlGeneral.Controls.Add(Me.DistrictNameEditor1)
        Me.pnlGeneral.Controls.Add(Me.DistrictShortNameEditor1)
        Me.pnlGeneral.Location = New System.Drawing.Point(0, 0)
        Me.pnlGeneral.Name = "pnlGeneral"
        Me.pnlGeneral.Size = New System.Drawing.Size(510, 494)
        Me.pnlGeneral.Text = "General"
        '
        'DistrictCountryIDEditor1
        '
        Me.DistrictCountryIDEditor1.AllowDrop = True
        Me.DistrictCountryIDEditor1.BackColor = System.Drawing.SystemColors.Window
        Me.DistrictCountryIDEditor1.BorderColor = System.Drawing.SystemColors.ActiveBorder
        Me.DistrictCountryIDEditor1.Enabled = True
        Me.DistrictCountryIDEditor1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DistrictCountryIDEditor1.Label = "C&ountry"
        Me.DistrictCountryIDEditor1.LabelFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DistrictCountryIDEditor1.LabelForeColor = System.Drawing.SystemColors.ControlText
        Me.DistrictCountryIDEditor1.LabelOrientation = Common.LabelOrientation.Top
        Me.DistrictCountryIDEditor1.Location = New System.Drawing.Point(23, 17)
        Me.DistrictCountryIDEditor1.Name = "DistrictCountryIDEditor1"
        Me.DistrictCountryIDEditor1.SelectedValue = 0
        Me.DistrictCountryIDEditor1.Size = New System.Drawing.Size(280, 40)
        Me.DistrictCountryIDEditor1.TabIndex = 0
        '
        'DistrictNameEditor1
        '
        Me.DistrictNameEditor1.BackColor = System.Drawing.SystemColors.Window
        Me.DistrictNameEditor1.BorderColor = System.Drawing.SystemColors.ActiveBorder
        Me.DistrictNameEditor1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DistrictNameEditor1.Label = "D&istrict"
        Me.DistrictNameEditor1.LabelFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DistrictNameEditor1.LabelForeColor = System.Drawing.SystemColors.ControlText
        Me.DistrictNameEditor1.LabelOrientation = Common.LabelOrientation.Top
        Me.DistrictNameEditor1.Location = New System.Drawing.Point(23, 72)
        Me.DistrictNameEditor1.Multiline = False
        Me.DistrictNameEditor1.Name = "DistrictNameEditor1"
        Me.DistrictNameEditor1.Size = New System.Drawing.Size(280, 40)
        Me.DistrictNameEditor1.TabIndex = 1
        '
        'DistrictShortNameEditor1
        '
        Me.DistrictShortNameEditor1.BackColor = System.Drawing.SystemColors.Window
        Me.DistrictShortNameEditor1.BorderColor = System.Drawing.SystemColors.ActiveBorder
        Me.DistrictShortNameEditor1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DistrictShortNameEditor1.Label = "Dis&trict Name"
        Me.DistrictShortNameEditor1.LabelFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DistrictShortNameEditor1.LabelForeColor = System.Drawing.SystemColors.ControlText
        Me.DistrictShortNameEditor1.LabelOrientation = Common.LabelOrientation.Top
        Me.DistrictShortNameEditor1.Location = New System.Drawing.Point(23, 130)
        Me.DistrictShortNameEditor1.Multiline = False
        Me.DistrictShortNameEditor1.Name = "DistrictShortNameEditor1"
        Me.DistrictShortNameEditor1.Size = New System.Drawing.Size(185, 40)
        Me.DistrictShortNameEditor1.TabIndex = 2
        '
        'pnlApplicant
        '
        Me.pnlApplicant.Controls.Add(Me.ApplicantListPane1)
        Me.pnlApplicant.Location = New System.Drawing.Point(0, 0)
        Me.pnlApplicant.Name = "pnlApplicant"
        Me.pnlApplicant.Padding = New System.Windows.Forms.Padding(1)
        Me.pnlApplicant.Size = New System.Drawing.Size(0, 0)
        Me.pnlApplicant.Text = "&Applicant"
        '
        'ApplicantListPane1
        '
        Me.ApplicantListPane1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ApplicantListPane1.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.ApplicantListPane1.Location = New System.Drawing.Point(1, 1)
        Me.ApplicantListPane1.Name = "ApplicantListPane1"
        Me.ApplicantListPane1.Size = New System.Drawing.Size(0, 0)
        Me.ApplicantListPane1.TabIndex = 0
        '
        'pnlCompany
        '
        Me.pnlCompany.Controls.Add(Me.CompanyListPane1)
        Me.pnlCompany.Location = New System.Drawing.Point(0, 0)
        Me.pnlCompany.Name = "pnlCompany"
        Me.pnlCompany.Padding = New System.Windows.Forms.Padding(1)
        Me.pnlCompany.Size = New System.Drawing.Size(0, 0)
        Me.pnlCompany.Text = "C&ompany"
        '
        'CompanyListPane1
        '
        Me.CompanyListPane1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CompanyListPane1.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.CompanyListPane1.Location = New System.Drawing.Point(1, 1)
        Me.CompanyListPane1.Name = "CompanyListPane1"
        Me.CompanyListPane1.Size = New System.Drawing.Size(0, 0)
        Me.CompanyListPane1.TabIndex = 0
        '
        'pnlEmployee
        '
        Me.pnlEmployee.Controls.Add(Me.EmployeeListPane1)
        Me.pnlEmployee.Location = New System.Drawing.Point(0, 0)
        Me.pnlEmployee.Name = "pnlEmployee"
        Me.pnlEmployee.Padding = New System.Windows.Forms.Padding(1)
        Me.pnlEmployee.Size = New System.Drawing.Size(0, 0)
        Me.pnlEmployee.Text = "E&mployee"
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
        'District
        '
        Me.Controls.Add(Me.Navigation)
        Me.Controls.Add(Me.PanelManager1)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.Name = "District"
        Me.Padding = New System.Windows.Forms.Padding(3)
        Me.Size = New System.Drawing.Size(680, 500)
        Me.PanelManager1.ResumeLayout(False)
        Me.pnlGeneral.ResumeLayout(False)
        Me.pnlApplicant.ResumeLayout(False)
        Me.pnlCompany.ResumeLayout(False)
        Me.pnlEmployee.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Navigation As DevComponents.DotNetBar.ItemPanel
    Friend WithEvents PanelManager1 As Common.PanelManager
    Friend WithEvents pnlGeneral As Common.ManagedPanel
    Friend WithEvents pnlApplicant As Common.ManagedPanel
    Friend WithEvents ApplicantListPane1 As ApplicantListPane
    Friend WithEvents navApplicant As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents pnlCompany As Common.ManagedPanel
    Friend WithEvents CompanyListPane1 As CompanyListPane
    Friend WithEvents navCompany As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents pnlEmployee As Common.ManagedPanel
    Friend WithEvents EmployeeListPane1 As EmployeeListPane
    Friend WithEvents navEmployee As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents navGeneral As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents FocusProvider1 As Common.XPFocusProvider
    Friend WithEvents DistrictCountryIDEditor1 As Framework.Gui.Editors.DistrictCountryID
    Friend WithEvents DistrictNameEditor1 As Framework.Gui.Editors.DistrictName
    Friend WithEvents DistrictShortNameEditor1 As Framework.Gui.Editors.DistrictShortName

#End Region

End Class
