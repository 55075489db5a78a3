<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LocationDetailView
    Inherits Framework.Gui.LocationBaseView

#Region "Designer"

    Friend WithEvents Navigation As DevComponents.DotNetBar.ItemPanel
    Friend WithEvents PanelManager1 As Common.PanelManager
    Friend WithEvents pnlGeneral As Common.ManagedPanel
    Friend WithEvents pnlDepartment As Common.ManagedPanel
    Friend WithEvents DepartmentListPane1 As DepartmentListPane
    Friend WithEvents navDepartment As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents pnlEmployee As Common.ManagedPanel
    Friend WithEvents EmployeeListPane1 As EmployeeListPane
    Friend WithEvents navEmployee As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents navGeneral As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents FocusProvider1 As Common.XPFocusProvider
    Friend WithEvents LocationAddress1Editor1 As Framework.Gui.Editors.LocationAddress1
    Friend WithEvents LocationAddress2Editor1 As Framework.Gui.Editors.LocationAddress2
    Friend WithEvents LocationAddress3Editor1 As Framework.Gui.Editors.LocationAddress3
    Friend WithEvents LocationCountryIDEditor1 As Framework.Gui.Editors.LocationCountryID
    Friend WithEvents LocationFaxNumberEditor1 As Framework.Gui.Editors.LocationFaxNumber
    Friend WithEvents LocationLocalityEditor1 As Framework.Gui.Editors.LocationLocality
    Friend WithEvents LocationNameEditor1 As Framework.Gui.Editors.LocationName
    Friend WithEvents LocationPhone1Editor1 As Framework.Gui.Editors.LocationPhone1
    Friend WithEvents LocationPhone2Editor1 As Framework.Gui.Editors.LocationPhone2
    Friend WithEvents LocationPostalCodeEditor1 As Framework.Gui.Editors.LocationPostalCode
    Friend WithEvents LocationShortNameEditor1 As Framework.Gui.Editors.LocationShortName
    Friend WithEvents LocationTerritoryEditor1 As Framework.Gui.Editors.LocationTerritory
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
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.Navigation = New DevComponents.DotNetBar.ItemPanel
        Me.navGeneral = New DevComponents.DotNetBar.ButtonItem
        Me.navDepartment = New DevComponents.DotNetBar.ButtonItem
        Me.navEmployee = New DevComponents.DotNetBar.ButtonItem
        Me.PanelManager1 = New Common.PanelManager
        Me.pnlGeneral = New Common.ManagedPanel
        Me.LocationAddress1Editor1 = New Framework.Gui.Editors.LocationAddress1
        Me.LocationAddress2Editor1 = New Framework.Gui.Editors.LocationAddress2
        Me.LocationAddress3Editor1 = New Framework.Gui.Editors.LocationAddress3
        Me.LocationCountryIDEditor1 = New Framework.Gui.Editors.LocationCountryID
        Me.LocationFaxNumberEditor1 = New Framework.Gui.Editors.LocationFaxNumber
        Me.LocationLocalityEditor1 = New Framework.Gui.Editors.LocationLocality
        Me.LocationNameEditor1 = New Framework.Gui.Editors.LocationName
        Me.LocationPhone1Editor1 = New Framework.Gui.Editors.LocationPhone1
        Me.LocationPhone2Editor1 = New Framework.Gui.Editors.LocationPhone2
        Me.LocationPostalCodeEditor1 = New Framework.Gui.Editors.LocationPostalCode
        Me.LocationShortNameEditor1 = New Framework.Gui.Editors.LocationShortName
        Me.LocationTerritoryEditor1 = New Framework.Gui.Editors.LocationTerritory
        Me.pnlDepartment = New Common.ManagedPanel
        Me.DepartmentListPane1 = New DepartmentListPane
        Me.pnlEmployee = New Common.ManagedPanel
        Me.EmployeeListPane1 = New EmployeeListPane
        Me.FocusProvider1 = New Common.XPFocusProvider(Me.components)
        Me.Label1 = New System.Windows.Forms.Label
        Me.XpLine1 = New SeparatorLine
        Me.Label2 = New System.Windows.Forms.Label
        Me.XpLine2 = New SeparatorLine
        Me.PanelManager1.SuspendLayout()
        Me.pnlGeneral.SuspendLayout()
        Me.pnlDepartment.SuspendLayout()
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
        Me.Navigation.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.navGeneral, Me.navDepartment, Me.navEmployee})
        Me.Navigation.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.Navigation.LicenseKey = "F962CEC7-CD8F-4911-A9E9-CAADCCA99FCF"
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
        'navDepartment
        '
        Me.navDepartment.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.navDepartment.Image = Resources2.GetBitmap82()
        Me.navDepartment.Name = "navDepartment"
        Me.navDepartment.Text = "Departments"
        '
        'navEmployee
        '
        Me.navEmployee.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.navEmployee.Image = Resources2.GetBitmap80()
        Me.navEmployee.Name = "navEmployee"
        Me.navEmployee.Text = "Employees"
        '
        'PanelManager1
        '
        Me.PanelManager1.BackColor = System.Drawing.Color.White
        Me.PanelManager1.Controls.Add(Me.pnlGeneral)
        Me.PanelManager1.Controls.Add(Me.pnlDepartment)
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
        Me.pnlGeneral.Controls.Add(Me.Label2)
        Me.pnlGeneral.Controls.Add(Me.XpLine2)
        Me.pnlGeneral.Controls.Add(Me.Label1)
        Me.pnlGeneral.Controls.Add(Me.XpLine1)
        Me.pnlGeneral.Controls.Add(Me.LocationAddress1Editor1)
        Me.pnlGeneral.Controls.Add(Me.LocationAddress2Editor1)
        Me.pnlGeneral.Controls.Add(Me.LocationAddress3Editor1)
        Me.pnlGeneral.Controls.Add(Me.LocationCountryIDEditor1)
        Me.pnlGeneral.Controls.Add(Me.LocationFaxNumberEditor1)
        Me.pnlGeneral.Controls.Add(Me.LocationLocalityEditor1)
        Me.pnlGeneral.Controls.Add(Me.LocationNameEditor1)
        Me.pnlGeneral.Controls.Add(Me.LocationPhone1Editor1)
        Me.pnlGeneral.Controls.Add(Me.LocationPhone2Editor1)
        Me.pnlGeneral.Controls.Add(Me.LocationPostalCodeEditor1)
        Me.pnlGeneral.Controls.Add(Me.LocationShortNameEditor1)
        Me.pnlGeneral.Controls.Add(Me.LocationTerritoryEditor1)
        Me.pnlGeneral.Location = New System.Drawing.Point(0, 0)
        Me.pnlGeneral.Name = "pnlGeneral"
        Me.pnlGeneral.Size = New System.Drawing.Size(510, 494)
        Me.pnlGeneral.Text = "General"
        '
        'LocationAddress1Editor1
        '
        Me.LocationAddress1Editor1.BackColor = System.Drawing.SystemColors.Window
        Me.LocationAddress1Editor1.BorderColor = System.Drawing.SystemColors.ActiveBorder
        Me.LocationAddress1Editor1.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LocationAddress1Editor1.Label = "Address1"
        Me.LocationAddress1Editor1.LabelFont = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LocationAddress1Editor1.LabelForeColor = System.Drawing.SystemColors.ControlText
        Me.LocationAddress1Editor1.LabelOrientation = Common.LabelOrientation.Top
        Me.LocationAddress1Editor1.Location = New System.Drawing.Point(19, 186)
        Me.LocationAddress1Editor1.Multiline = False
        Me.LocationAddress1Editor1.Name = "LocationAddress1Editor1"
        Me.LocationAddress1Editor1.Size = New System.Drawing.Size(185, 40)
        Me.LocationAddress1Editor1.TabIndex = 3
        '
        'LocationAddress2Editor1
        '
        Me.LocationAddress2Editor1.BackColor = System.Drawing.SystemColors.Window
        Me.LocationAddress2Editor1.BorderColor = System.Drawing.SystemColors.ActiveBorder
        Me.LocationAddress2Editor1.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LocationAddress2Editor1.Label = "Address2"
        Me.LocationAddress2Editor1.LabelFont = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LocationAddress2Editor1.LabelForeColor = System.Drawing.SystemColors.ControlText
        Me.LocationAddress2Editor1.LabelOrientation = Common.LabelOrientation.Top
        Me.LocationAddress2Editor1.Location = New System.Drawing.Point(222, 186)
        Me.LocationAddress2Editor1.Multiline = False
        Me.LocationAddress2Editor1.Name = "LocationAddress2Editor1"
        Me.LocationAddress2Editor1.Size = New System.Drawing.Size(185, 40)
        Me.LocationAddress2Editor1.TabIndex = 4
        '
        'LocationAddress3Editor1
        '
        Me.LocationAddress3Editor1.BackColor = System.Drawing.SystemColors.Window
        Me.LocationAddress3Editor1.BorderColor = System.Drawing.SystemColors.ActiveBorder
        Me.LocationAddress3Editor1.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LocationAddress3Editor1.Label = "Address3"
        Me.LocationAddress3Editor1.LabelFont = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LocationAddress3Editor1.LabelForeColor = System.Drawing.SystemColors.ControlText
        Me.LocationAddress3Editor1.LabelOrientation = Common.LabelOrientation.Top
        Me.LocationAddress3Editor1.Location = New System.Drawing.Point(19, 243)
        Me.LocationAddress3Editor1.Multiline = False
        Me.LocationAddress3Editor1.Name = "LocationAddress3Editor1"
        Me.LocationAddress3Editor1.Size = New System.Drawing.Size(185, 40)
        Me.LocationAddress3Editor1.TabIndex = 5
        '
        'LocationCountryIDEditor1
        '
        Me.LocationCountryIDEditor1.AllowDrop = True
        Me.LocationCountryIDEditor1.BackColor = System.Drawing.SystemColors.Window
        Me.LocationCountryIDEditor1.BorderColor = System.Drawing.SystemColors.ActiveBorder
        Me.FocusProvider1.SetColor2(Me.LocationCountryIDEditor1, System.Drawing.Color.Orange)
        Me.LocationCountryIDEditor1.Enabled = True
        Me.LocationCountryIDEditor1.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LocationCountryIDEditor1.Label = "Country"
        Me.LocationCountryIDEditor1.LabelFont = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LocationCountryIDEditor1.LabelForeColor = System.Drawing.SystemColors.ControlText
        Me.LocationCountryIDEditor1.LabelOrientation = Common.LabelOrientation.Top
        Me.LocationCountryIDEditor1.Location = New System.Drawing.Point(17, 15)
        Me.LocationCountryIDEditor1.Name = "LocationCountryIDEditor1"
        Me.LocationCountryIDEditor1.SelectedValue = 0
        Me.LocationCountryIDEditor1.Size = New System.Drawing.Size(338, 40)
        Me.LocationCountryIDEditor1.TabIndex = 0
        '
        'LocationFaxNumberEditor1
        '
        Me.LocationFaxNumberEditor1.BackColor = System.Drawing.SystemColors.Window
        Me.LocationFaxNumberEditor1.BorderColor = System.Drawing.SystemColors.ActiveBorder
        Me.LocationFaxNumberEditor1.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LocationFaxNumberEditor1.Label = "Fax Number"
        Me.LocationFaxNumberEditor1.LabelFont = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LocationFaxNumberEditor1.LabelForeColor = System.Drawing.SystemColors.ControlText
        Me.LocationFaxNumberEditor1.LabelOrientation = Common.LabelOrientation.Top
        Me.LocationFaxNumberEditor1.Location = New System.Drawing.Point(19, 433)
        Me.LocationFaxNumberEditor1.Name = "LocationFaxNumberEditor1"
        Me.LocationFaxNumberEditor1.Size = New System.Drawing.Size(185, 40)
        Me.LocationFaxNumberEditor1.TabIndex = 11
        Me.LocationFaxNumberEditor1.Text = "sdflj;asjfsa;fsal;"
        '
        'LocationLocalityEditor1
        '
        Me.LocationLocalityEditor1.BackColor = System.Drawing.SystemColors.Window
        Me.LocationLocalityEditor1.BorderColor = System.Drawing.SystemColors.ActiveBorder
        Me.LocationLocalityEditor1.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LocationLocalityEditor1.Label = "City/Municipality"
        Me.LocationLocalityEditor1.LabelFont = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LocationLocalityEditor1.LabelForeColor = System.Drawing.SystemColors.ControlText
        Me.LocationLocalityEditor1.LabelOrientation = Common.LabelOrientation.Top
        Me.LocationLocalityEditor1.Location = New System.Drawing.Point(222, 243)
        Me.LocationLocalityEditor1.Multiline = False
        Me.LocationLocalityEditor1.Name = "LocationLocalityEditor1"
        Me.LocationLocalityEditor1.Size = New System.Drawing.Size(185, 40)
        Me.LocationLocalityEditor1.TabIndex = 6
        '
        'LocationNameEditor1
        '
        Me.LocationNameEditor1.BackColor = System.Drawing.SystemColors.Window
        Me.LocationNameEditor1.BorderColor = System.Drawing.SystemColors.ActiveBorder
        Me.LocationNameEditor1.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LocationNameEditor1.Label = "Name"
        Me.LocationNameEditor1.LabelFont = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LocationNameEditor1.LabelForeColor = System.Drawing.SystemColors.ControlText
        Me.LocationNameEditor1.LabelOrientation = Common.LabelOrientation.Top
        Me.LocationNameEditor1.Location = New System.Drawing.Point(17, 61)
        Me.LocationNameEditor1.Multiline = False
        Me.LocationNameEditor1.Name = "LocationNameEditor1"
        Me.LocationNameEditor1.Size = New System.Drawing.Size(338, 40)
        Me.LocationNameEditor1.TabIndex = 1
        '
        'LocationPhone1Editor1
        '
        Me.LocationPhone1Editor1.BackColor = System.Drawing.SystemColors.Window
        Me.LocationPhone1Editor1.BorderColor = System.Drawing.SystemColors.ActiveBorder
        Me.LocationPhone1Editor1.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LocationPhone1Editor1.Label = "Phone 1"
        Me.LocationPhone1Editor1.LabelFont = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LocationPhone1Editor1.LabelForeColor = System.Drawing.SystemColors.ControlText
        Me.LocationPhone1Editor1.LabelOrientation = Common.LabelOrientation.Top
        Me.LocationPhone1Editor1.Location = New System.Drawing.Point(19, 376)
        Me.LocationPhone1Editor1.Name = "LocationPhone1Editor1"
        Me.LocationPhone1Editor1.Size = New System.Drawing.Size(185, 40)
        Me.LocationPhone1Editor1.TabIndex = 9
        Me.LocationPhone1Editor1.Text = "sdflj;asjfsa;fsal;"
        '
        'LocationPhone2Editor1
        '
        Me.LocationPhone2Editor1.BackColor = System.Drawing.SystemColors.Window
        Me.LocationPhone2Editor1.BorderColor = System.Drawing.SystemColors.ActiveBorder
        Me.LocationPhone2Editor1.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LocationPhone2Editor1.Label = "Phone 2"
        Me.LocationPhone2Editor1.LabelFont = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LocationPhone2Editor1.LabelForeColor = System.Drawing.SystemColors.ControlText
        Me.LocationPhone2Editor1.LabelOrientation = Common.LabelOrientation.Top
        Me.LocationPhone2Editor1.Location = New System.Drawing.Point(222, 376)
        Me.LocationPhone2Editor1.Name = "LocationPhone2Editor1"
        Me.LocationPhone2Editor1.Size = New System.Drawing.Size(185, 40)
        Me.LocationPhone2Editor1.TabIndex = 10
        Me.LocationPhone2Editor1.Text = "sdflj;asjfsa;fsal;"
        '
        'LocationPostalCodeEditor1
        '
        Me.LocationPostalCodeEditor1.BackColor = System.Drawing.SystemColors.Window
        Me.LocationPostalCodeEditor1.BorderColor = System.Drawing.SystemColors.ActiveBorder
        Me.LocationPostalCodeEditor1.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LocationPostalCodeEditor1.Label = "Postal Code"
        Me.LocationPostalCodeEditor1.LabelFont = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LocationPostalCodeEditor1.LabelForeColor = System.Drawing.SystemColors.ControlText
        Me.LocationPostalCodeEditor1.LabelOrientation = Common.LabelOrientation.Top
        Me.LocationPostalCodeEditor1.Location = New System.Drawing.Point(222, 298)
        Me.LocationPostalCodeEditor1.Name = "LocationPostalCodeEditor1"
        Me.LocationPostalCodeEditor1.Size = New System.Drawing.Size(185, 40)
        Me.LocationPostalCodeEditor1.TabIndex = 8
        Me.LocationPostalCodeEditor1.Text = "2000"
        '
        'LocationShortNameEditor1
        '
        Me.LocationShortNameEditor1.BackColor = System.Drawing.SystemColors.Window
        Me.LocationShortNameEditor1.BorderColor = System.Drawing.SystemColors.ActiveBorder
        Me.LocationShortNameEditor1.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LocationShortNameEditor1.Label = "Short Name"
        Me.LocationShortNameEditor1.LabelFont = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LocationShortNameEditor1.LabelForeColor = System.Drawing.SystemColors.ControlText
        Me.LocationShortNameEditor1.LabelOrientation = Common.LabelOrientation.Top
        Me.LocationShortNameEditor1.Location = New System.Drawing.Point(17, 107)
        Me.LocationShortNameEditor1.Multiline = False
        Me.LocationShortNameEditor1.Name = "LocationShortNameEditor1"
        Me.LocationShortNameEditor1.Size = New System.Drawing.Size(185, 40)
        Me.LocationShortNameEditor1.TabIndex = 2
        '
        'LocationTerritoryEditor1
        '
        Me.LocationTerritoryEditor1.BackColor = System.Drawing.SystemColors.Window
        Me.LocationTerritoryEditor1.BorderColor = System.Drawing.SystemColors.ActiveBorder
        Me.LocationTerritoryEditor1.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LocationTerritoryEditor1.Label = "Territory"
        Me.LocationTerritoryEditor1.LabelFont = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LocationTerritoryEditor1.LabelForeColor = System.Drawing.SystemColors.ControlText
        Me.LocationTerritoryEditor1.LabelOrientation = Common.LabelOrientation.Top
        Me.LocationTerritoryEditor1.Location = New System.Drawing.Point(19, 298)
        Me.LocationTerritoryEditor1.Multiline = False
        Me.LocationTerritoryEditor1.Name = "LocationTerritoryEditor1"
        Me.LocationTerritoryEditor1.Size = New System.Drawing.Size(185, 40)
        Me.LocationTerritoryEditor1.TabIndex = 7
        '
        'pnlDepartment
        '
        Me.pnlDepartment.Controls.Add(Me.DepartmentListPane1)
        Me.pnlDepartment.Location = New System.Drawing.Point(0, 0)
        Me.pnlDepartment.Name = "pnlDepartment"
        Me.pnlDepartment.Padding = New System.Windows.Forms.Padding(1)
        Me.pnlDepartment.Size = New System.Drawing.Size(0, 0)
        Me.pnlDepartment.Text = "Departments"
        '
        'DepartmentListPane1
        '
        Me.DepartmentListPane1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DepartmentListPane1.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.DepartmentListPane1.Location = New System.Drawing.Point(1, 1)
        Me.DepartmentListPane1.Name = "DepartmentListPane1"
        Me.DepartmentListPane1.Size = New System.Drawing.Size(0, 0)
        Me.DepartmentListPane1.TabIndex = 0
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
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.DarkBlue
        Me.Label1.Location = New System.Drawing.Point(11, 154)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(67, 16)
        Me.Label1.TabIndex = 34
        Me.Label1.Text = "Locality"
        '
        'XpLine1
        '
        Me.XpLine1.BackColor = System.Drawing.Color.Transparent
        Me.XpLine1.SetLineColor(System.Drawing.Color.CornflowerBlue)
        Me.XpLine1.Location = New System.Drawing.Point(84, 160)
        Me.XpLine1.Name = "XpLine1"
        Me.XpLine1.Size = New System.Drawing.Size(383, 10)
        Me.XpLine1.TabIndex = 33
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.DarkBlue
        Me.Label2.Location = New System.Drawing.Point(11, 350)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(65, 16)
        Me.Label2.TabIndex = 36
        Me.Label2.Text = "Contact"
        '
        'XpLine2
        '
        Me.XpLine2.BackColor = System.Drawing.Color.Transparent
        Me.XpLine2.SetLineColor(System.Drawing.Color.CornflowerBlue)
        Me.XpLine2.Location = New System.Drawing.Point(84, 356)
        Me.XpLine2.Name = "XpLine2"
        Me.XpLine2.Size = New System.Drawing.Size(383, 10)
        Me.XpLine2.TabIndex = 35
        '
        'LocationDetailView
        '
        Me.Controls.Add(Me.Navigation)
        Me.Controls.Add(Me.PanelManager1)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.Name = "LocationView"
        Me.Padding = New System.Windows.Forms.Padding(3)
        Me.Size = New System.Drawing.Size(680, 500)
        Me.PanelManager1.ResumeLayout(False)
        Me.pnlGeneral.ResumeLayout(False)
        Me.pnlGeneral.PerformLayout()
        Me.pnlDepartment.ResumeLayout(False)
        Me.pnlEmployee.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents XpLine2 As SeparatorLine
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents XpLine1 As SeparatorLine

#End Region

End Class
