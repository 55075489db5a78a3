Imports Common

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend NotInheritable Class CompanySettingsView
    Inherits Framework.Gui.CompanyBaseView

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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Navigation = New DevComponents.DotNetBar.ItemPanel()
        Me.navGeneral = New DevComponents.DotNetBar.ButtonItem()
        Me.navAddress = New DevComponents.DotNetBar.ButtonItem()
        Me.navOptions = New DevComponents.DotNetBar.ButtonItem()
        Me.navFiles = New DevComponents.DotNetBar.ButtonItem()
        Me.navLocation = New DevComponents.DotNetBar.ButtonItem()
        Me.PanelManager1 = New Common.PanelManager()
        Me.pnlGeneral = New Common.ManagedPanel()
        Me.CompanyTaxNumberEditor1 = New Framework.Gui.Editors.CompanyTaxNumber()
        Me.CompanyLegalNameEditor1 = New Framework.Gui.Editors.CompanyLegalName()
        Me.CompanyNameEditor1 = New Framework.Gui.Editors.CompanyName()
        Me.CompanyStartDateTimeEditor1 = New Framework.Gui.Editors.CompanyStartDateTime()
        Me.CompanyWebsiteEditor1 = New Framework.Gui.Editors.CompanyWebsite()
        Me.pnlLocation = New Common.ManagedPanel()
        Me.LocationListPane1 = New LocationListPane()
        Me.pnlAddress = New Common.ManagedPanel()
        Me.CompanyDistrictIDEditor1 = New Framework.Gui.Editors.CompanyDistrictID()
        Me.CompanyPhoneNumberEditor1 = New Framework.Gui.Editors.CompanyPhoneNumber()
        Me.CompanyFaxNumberEditor1 = New Framework.Gui.Editors.CompanyFaxNumber()
        Me.CompanyEmailEditor1 = New Framework.Gui.Editors.CompanyEmail()
        Me.CompanyCountyIDEditor1 = New Framework.Gui.Editors.CompanyCountyID()
        Me.CompanyCityIDEditor1 = New Framework.Gui.Editors.CompanyCityID()
        Me.CompanyAddress2Editor1 = New Framework.Gui.Editors.CompanyAddress2()
        Me.CompanyAddress1Editor1 = New Framework.Gui.Editors.CompanyAddress1()
        Me.CompanyZipCodeEditor1 = New Framework.Gui.Editors.CompanyZipCode()
        Me.pnlOptions = New Common.ManagedPanel()
        Me.CompanyUseChangeLogEditor1 = New Framework.Gui.Editors.CompanyUseChangeLog()
        Me.CompanyAllowRemindersEditor1 = New Framework.Gui.Editors.CompanyAllowReminders()
        Me.CompanyFirstValidPostingDateEditor1 = New Framework.Gui.Editors.CompanyFirstValidPostingDate()
        Me.CompanyFirstDayOfWeekDayIDEditor1 = New Framework.Gui.Editors.CompanyFirstDayOfWeekDayID()
        Me.CompanyPrintZeroLinesEditor1 = New Framework.Gui.Editors.CompanyPrintZeroLines()
        Me.pnlFiles = New Common.ManagedPanel()
        Me.btnTemplate = New System.Windows.Forms.Button()
        Me.btnShared = New System.Windows.Forms.Button()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.labBackup = New System.Windows.Forms.Label()
        Me.btnMove = New System.Windows.Forms.Button()
        Me.btnBackup = New System.Windows.Forms.Button()
        Me.btnOpen = New System.Windows.Forms.Button()
        Me.txtDatabase = New System.Windows.Forms.TextBox()
        Me.btnLogo = New System.Windows.Forms.Button()
        Me.CompanyLogoEditor1 = New Framework.Gui.Editors.CompanyLogo()
        Me.CompanySharedDirectoryEditor1 = New Framework.Gui.Editors.CompanySharedDirectory()
        Me.CompanyTemplateDirectoryEditor1 = New Framework.Gui.Editors.CompanyTemplateDirectory()
        Me.FocusProvider1 = New Common.XPFocusProvider(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.PanelManager1.SuspendLayout()
        Me.pnlGeneral.SuspendLayout()
        Me.pnlLocation.SuspendLayout()
        Me.pnlAddress.SuspendLayout()
        Me.pnlOptions.SuspendLayout()
        Me.pnlFiles.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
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
        Me.Navigation.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.navGeneral, Me.navAddress, Me.navOptions, Me.navFiles, Me.navLocation})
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
        Me.navGeneral.Text = ""
        Me.navGeneral.Tooltip = ""
        '
        'navAddress
        '
        Me.navAddress.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.navAddress.Image = Resources2.GetBitmap36()
        Me.navAddress.Name = "navAddress"
        Me.navAddress.Text = ""
        Me.navAddress.Tooltip = ""
        '
        'navOptions
        '
        Me.navOptions.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.navOptions.Image = Resources2.GetBitmap36()
        Me.navOptions.Name = "navOptions"
        Me.navOptions.Text = ""
        Me.navOptions.Tooltip = ""
        '
        'navFiles
        '
        Me.navFiles.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.navFiles.Image = Resources2.GetBitmap36()
        Me.navFiles.Name = "navFiles"
        Me.navFiles.Text = ""
        Me.navFiles.Tooltip = ""
        '
        'navLocation
        '
        Me.navLocation.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.navLocation.Image = Resources2.GetBitmap82()
        Me.navLocation.Name = "navLocation"
        Me.navLocation.Text = ""
        '
        'PanelManager1
        '
        Me.PanelManager1.BackColor = System.Drawing.Color.White
        Me.PanelManager1.Controls.Add(Me.pnlGeneral)
        Me.PanelManager1.Controls.Add(Me.pnlLocation)
        Me.PanelManager1.Controls.Add(Me.pnlAddress)
        Me.PanelManager1.Controls.Add(Me.pnlOptions)
        Me.PanelManager1.Controls.Add(Me.pnlFiles)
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
        Me.pnlGeneral.Controls.Add(Me.CompanyTaxNumberEditor1)
        Me.pnlGeneral.Controls.Add(Me.CompanyLegalNameEditor1)
        Me.pnlGeneral.Controls.Add(Me.CompanyNameEditor1)
        Me.pnlGeneral.Controls.Add(Me.CompanyStartDateTimeEditor1)
        Me.pnlGeneral.Controls.Add(Me.CompanyWebsiteEditor1)
        Me.pnlGeneral.Location = New System.Drawing.Point(0, 0)
        Me.pnlGeneral.Name = "pnlGeneral"
        Me.pnlGeneral.Size = New System.Drawing.Size(510, 494)
        Me.pnlGeneral.Text = ""
        '
        'CompanyTaxNumberEditor1
        '
        Me.CompanyTaxNumberEditor1.BackColor = System.Drawing.SystemColors.Window
        Me.CompanyTaxNumberEditor1.BorderColor = System.Drawing.SystemColors.ActiveBorder
        Me.CompanyTaxNumberEditor1.Font = New System.Drawing.Font("", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CompanyTaxNumberEditor1.Label = ""
        Me.CompanyTaxNumberEditor1.LabelFont = New System.Drawing.Font("", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CompanyTaxNumberEditor1.LabelForeColor = System.Drawing.SystemColors.ControlText
        Me.CompanyTaxNumberEditor1.LabelOrientation = Common.LabelOrientation.Top
        Me.CompanyTaxNumberEditor1.Location = New System.Drawing.Point(27, 231)
        Me.CompanyTaxNumberEditor1.Name = "CompanyTaxNumberEditor1"
        Me.CompanyTaxNumberEditor1.Size = New System.Drawing.Size(234, 40)
        Me.CompanyTaxNumberEditor1.TabIndex = 3
        '
        'CompanyLegalNameEditor1
        '
        Me.CompanyLegalNameEditor1.BackColor = System.Drawing.SystemColors.Window
        Me.CompanyLegalNameEditor1.BorderColor = System.Drawing.SystemColors.ActiveBorder
        Me.CompanyLegalNameEditor1.Font = New System.Drawing.Font("", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CompanyLegalNameEditor1.Label = ""
        Me.CompanyLegalNameEditor1.LabelFont = New System.Drawing.Font("", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CompanyLegalNameEditor1.LabelForeColor = System.Drawing.SystemColors.ControlText
        Me.CompanyLegalNameEditor1.LabelOrientation = Common.LabelOrientation.Top
        Me.CompanyLegalNameEditor1.Location = New System.Drawing.Point(27, 101)
        Me.CompanyLegalNameEditor1.Multiline = False
        Me.CompanyLegalNameEditor1.Name = "CompanyLegalNameEditor1"
        Me.CompanyLegalNameEditor1.Size = New System.Drawing.Size(423, 40)
        Me.CompanyLegalNameEditor1.TabIndex = 1
        '
        'CompanyNameEditor1
        '
        Me.CompanyNameEditor1.BackColor = System.Drawing.SystemColors.Window
        Me.CompanyNameEditor1.BorderColor = System.Drawing.SystemColors.ActiveBorder
        Me.CompanyNameEditor1.Font = New System.Drawing.Font("", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CompanyNameEditor1.Label = ""
        Me.CompanyNameEditor1.LabelFont = New System.Drawing.Font("", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CompanyNameEditor1.LabelForeColor = System.Drawing.SystemColors.ControlText
        Me.CompanyNameEditor1.LabelOrientation = Common.LabelOrientation.Top
        Me.CompanyNameEditor1.Location = New System.Drawing.Point(27, 36)
        Me.CompanyNameEditor1.Multiline = False
        Me.CompanyNameEditor1.Name = "CompanyNameEditor1"
        Me.CompanyNameEditor1.Size = New System.Drawing.Size(423, 40)
        Me.CompanyNameEditor1.TabIndex = 0
        '
        'CompanyStartDateTimeEditor1
        '
        Me.CompanyStartDateTimeEditor1.AllowDrop = True
        Me.CompanyStartDateTimeEditor1.BackColor = System.Drawing.SystemColors.Window
        Me.CompanyStartDateTimeEditor1.BorderColor = System.Drawing.SystemColors.ActiveBorder
        Me.CompanyStartDateTimeEditor1.Enabled = True
        Me.CompanyStartDateTimeEditor1.Font = New System.Drawing.Font("", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CompanyStartDateTimeEditor1.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.CompanyStartDateTimeEditor1.Label = ""
        Me.CompanyStartDateTimeEditor1.LabelFont = New System.Drawing.Font("", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CompanyStartDateTimeEditor1.LabelForeColor = System.Drawing.SystemColors.ControlText
        Me.CompanyStartDateTimeEditor1.LabelOrientation = Common.LabelOrientation.Top
        Me.CompanyStartDateTimeEditor1.Location = New System.Drawing.Point(220, 505)
        Me.CompanyStartDateTimeEditor1.Name = "CompanyStartDateTimeEditor1"
        Me.CompanyStartDateTimeEditor1.Size = New System.Drawing.Size(185, 40)
        Me.CompanyStartDateTimeEditor1.TabIndex = 28
        Me.CompanyStartDateTimeEditor1.Value = New Date(2007, 3, 22, 22, 54, 35, 31)
        '
        'CompanyWebsiteEditor1
        '
        Me.CompanyWebsiteEditor1.BackColor = System.Drawing.SystemColors.Window
        Me.CompanyWebsiteEditor1.BorderColor = System.Drawing.SystemColors.ActiveBorder
        Me.CompanyWebsiteEditor1.Font = New System.Drawing.Font("", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CompanyWebsiteEditor1.Label = ""
        Me.CompanyWebsiteEditor1.LabelFont = New System.Drawing.Font("", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CompanyWebsiteEditor1.LabelForeColor = System.Drawing.SystemColors.ControlText
        Me.CompanyWebsiteEditor1.LabelOrientation = Common.LabelOrientation.Top
        Me.CompanyWebsiteEditor1.Location = New System.Drawing.Point(27, 166)
        Me.CompanyWebsiteEditor1.Multiline = False
        Me.CompanyWebsiteEditor1.Name = "CompanyWebsiteEditor1"
        Me.CompanyWebsiteEditor1.Size = New System.Drawing.Size(423, 40)
        Me.CompanyWebsiteEditor1.TabIndex = 2
        '
        'pnlLocation
        '
        Me.pnlLocation.Controls.Add(Me.LocationListPane1)
        Me.pnlLocation.Location = New System.Drawing.Point(0, 0)
        Me.pnlLocation.Name = "pnlLocation"
        Me.pnlLocation.Padding = New System.Windows.Forms.Padding(1)
        Me.pnlLocation.Size = New System.Drawing.Size(0, 0)
        Me.pnlLocation.Text = ""
        '
        'LocationListPane1
        '
        Me.LocationListPane1.Cursor = System.Windows.Forms.Cursors.Default
        Me.LocationListPane1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LocationListPane1.Font = New System.Drawing.Font("", 8.25!)
        Me.LocationListPane1.Location = New System.Drawing.Point(1, 1)
        Me.LocationListPane1.Name = "LocationListPane1"
        Me.LocationListPane1.Size = New System.Drawing.Size(0, 0)
        Me.LocationListPane1.TabIndex = 0
        '
        'pnlAddress
        '
        Me.pnlAddress.Controls.Add(Me.CompanyDistrictIDEditor1)
        Me.pnlAddress.Controls.Add(Me.CompanyPhoneNumberEditor1)
        Me.pnlAddress.Controls.Add(Me.CompanyFaxNumberEditor1)
        Me.pnlAddress.Controls.Add(Me.CompanyEmailEditor1)
        Me.pnlAddress.Controls.Add(Me.CompanyCountyIDEditor1)
        Me.pnlAddress.Controls.Add(Me.CompanyCityIDEditor1)
        Me.pnlAddress.Controls.Add(Me.CompanyAddress2Editor1)
        Me.pnlAddress.Controls.Add(Me.CompanyAddress1Editor1)
        Me.pnlAddress.Controls.Add(Me.CompanyZipCodeEditor1)
        Me.pnlAddress.Location = New System.Drawing.Point(0, 0)
        Me.pnlAddress.Name = "pnlAddress"
        Me.pnlAddress.Size = New System.Drawing.Size(0, 0)
        Me.pnlAddress.Text = ""
        '
        'CompanyDistrictIDEditor1
        '
        Me.CompanyDistrictIDEditor1.AllowDrop = True
        Me.CompanyDistrictIDEditor1.BackColor = System.Drawing.SystemColors.Window
        Me.CompanyDistrictIDEditor1.BorderColor = System.Drawing.SystemColors.ActiveBorder
        Me.CompanyDistrictIDEditor1.Enabled = True
        Me.CompanyDistrictIDEditor1.Font = New System.Drawing.Font("", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CompanyDistrictIDEditor1.Label = ""
        Me.CompanyDistrictIDEditor1.LabelFont = New System.Drawing.Font("", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CompanyDistrictIDEditor1.LabelForeColor = System.Drawing.SystemColors.ControlText
        Me.CompanyDistrictIDEditor1.LabelOrientation = Common.LabelOrientation.Top
        Me.CompanyDistrictIDEditor1.Location = New System.Drawing.Point(221, 145)
        Me.CompanyDistrictIDEditor1.Name = "CompanyDistrictIDEditor1"
        Me.CompanyDistrictIDEditor1.SelectedValue = 0
        Me.CompanyDistrictIDEditor1.Size = New System.Drawing.Size(185, 40)
        Me.CompanyDistrictIDEditor1.TabIndex = 3
        '
        'CompanyPhoneNumberEditor1
        '
        Me.CompanyPhoneNumberEditor1.BackColor = System.Drawing.SystemColors.Window
        Me.CompanyPhoneNumberEditor1.BorderColor = System.Drawing.SystemColors.ActiveBorder
        Me.CompanyPhoneNumberEditor1.Font = New System.Drawing.Font("", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CompanyPhoneNumberEditor1.Label = ""
        Me.CompanyPhoneNumberEditor1.LabelFont = New System.Drawing.Font("", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CompanyPhoneNumberEditor1.LabelForeColor = System.Drawing.SystemColors.ControlText
        Me.CompanyPhoneNumberEditor1.LabelOrientation = Common.LabelOrientation.Top
        Me.CompanyPhoneNumberEditor1.Location = New System.Drawing.Point(30, 264)
        Me.CompanyPhoneNumberEditor1.Name = "CompanyPhoneNumberEditor1"
        Me.CompanyPhoneNumberEditor1.Size = New System.Drawing.Size(185, 40)
        Me.CompanyPhoneNumberEditor1.TabIndex = 6
        Me.CompanyPhoneNumberEditor1.Text = ""
        '
        'CompanyFaxNumberEditor1
        '
        Me.CompanyFaxNumberEditor1.BackColor = System.Drawing.SystemColors.Window
        Me.CompanyFaxNumberEditor1.BorderColor = System.Drawing.SystemColors.ActiveBorder
        Me.CompanyFaxNumberEditor1.Font = New System.Drawing.Font("", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CompanyFaxNumberEditor1.Label = ""
        Me.CompanyFaxNumberEditor1.LabelFont = New System.Drawing.Font("", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CompanyFaxNumberEditor1.LabelForeColor = System.Drawing.SystemColors.ControlText
        Me.CompanyFaxNumberEditor1.LabelOrientation = Common.LabelOrientation.Top
        Me.CompanyFaxNumberEditor1.Location = New System.Drawing.Point(221, 264)
        Me.CompanyFaxNumberEditor1.Name = "CompanyFaxNumberEditor1"
        Me.CompanyFaxNumberEditor1.Size = New System.Drawing.Size(185, 40)
        Me.CompanyFaxNumberEditor1.TabIndex = 7
        Me.CompanyFaxNumberEditor1.Text = ""
        '
        'CompanyEmailEditor1
        '
        Me.CompanyEmailEditor1.BackColor = System.Drawing.SystemColors.Window
        Me.CompanyEmailEditor1.BorderColor = System.Drawing.SystemColors.ActiveBorder
        Me.CompanyEmailEditor1.Font = New System.Drawing.Font("", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CompanyEmailEditor1.Label = ""
        Me.CompanyEmailEditor1.LabelFont = New System.Drawing.Font("", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CompanyEmailEditor1.LabelForeColor = System.Drawing.SystemColors.ControlText
        Me.CompanyEmailEditor1.LabelOrientation = Common.LabelOrientation.Top
        Me.CompanyEmailEditor1.Location = New System.Drawing.Point(32, 319)
        Me.CompanyEmailEditor1.Multiline = False
        Me.CompanyEmailEditor1.Name = "CompanyEmailEditor1"
        Me.CompanyEmailEditor1.Size = New System.Drawing.Size(375, 40)
        Me.CompanyEmailEditor1.TabIndex = 8
        '
        'CompanyCountyIDEditor1
        '
        Me.CompanyCountyIDEditor1.AllowDrop = True
        Me.CompanyCountyIDEditor1.BackColor = System.Drawing.SystemColors.Window
        Me.CompanyCountyIDEditor1.BorderColor = System.Drawing.SystemColors.ActiveBorder
        Me.CompanyCountyIDEditor1.Enabled = True
        Me.CompanyCountyIDEditor1.Font = New System.Drawing.Font("", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CompanyCountyIDEditor1.Label = ""
        Me.CompanyCountyIDEditor1.LabelFont = New System.Drawing.Font("", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CompanyCountyIDEditor1.LabelForeColor = System.Drawing.SystemColors.ControlText
        Me.CompanyCountyIDEditor1.LabelOrientation = Common.LabelOrientation.Top
        Me.CompanyCountyIDEditor1.Location = New System.Drawing.Point(30, 206)
        Me.CompanyCountyIDEditor1.Name = "CompanyCountyIDEditor1"
        Me.CompanyCountyIDEditor1.SelectedValue = 0
        Me.CompanyCountyIDEditor1.Size = New System.Drawing.Size(185, 40)
        Me.CompanyCountyIDEditor1.TabIndex = 4
        '
        'CompanyCityIDEditor1
        '
        Me.CompanyCityIDEditor1.AllowDrop = True
        Me.CompanyCityIDEditor1.BackColor = System.Drawing.SystemColors.Window
        Me.CompanyCityIDEditor1.BorderColor = System.Drawing.SystemColors.ActiveBorder
        Me.CompanyCityIDEditor1.Enabled = True
        Me.CompanyCityIDEditor1.Font = New System.Drawing.Font("", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CompanyCityIDEditor1.Label = ""
        Me.CompanyCityIDEditor1.LabelFont = New System.Drawing.Font("", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CompanyCityIDEditor1.LabelForeColor = System.Drawing.SystemColors.ControlText
        Me.CompanyCityIDEditor1.LabelOrientation = Common.LabelOrientation.Top
        Me.CompanyCityIDEditor1.Location = New System.Drawing.Point(30, 145)
        Me.CompanyCityIDEditor1.Name = "CompanyCityIDEditor1"
        Me.CompanyCityIDEditor1.SelectedValue = 0
        Me.CompanyCityIDEditor1.Size = New System.Drawing.Size(185, 40)
        Me.CompanyCityIDEditor1.TabIndex = 2
        '
        'CompanyAddress2Editor1
        '
        Me.CompanyAddress2Editor1.BackColor = System.Drawing.SystemColors.Window
        Me.CompanyAddress2Editor1.BorderColor = System.Drawing.SystemColors.ActiveBorder
        Me.CompanyAddress2Editor1.Font = New System.Drawing.Font("", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CompanyAddress2Editor1.Label = ""
        Me.CompanyAddress2Editor1.LabelFont = New System.Drawing.Font("", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CompanyAddress2Editor1.LabelForeColor = System.Drawing.SystemColors.ControlText
        Me.CompanyAddress2Editor1.LabelOrientation = Common.LabelOrientation.Top
        Me.CompanyAddress2Editor1.Location = New System.Drawing.Point(30, 90)
        Me.CompanyAddress2Editor1.Multiline = False
        Me.CompanyAddress2Editor1.Name = "CompanyAddress2Editor1"
        Me.CompanyAddress2Editor1.Size = New System.Drawing.Size(375, 40)
        Me.CompanyAddress2Editor1.TabIndex = 1
        '
        'CompanyAddress1Editor1
        '
        Me.CompanyAddress1Editor1.BackColor = System.Drawing.SystemColors.Window
        Me.CompanyAddress1Editor1.BorderColor = System.Drawing.SystemColors.ActiveBorder
        Me.CompanyAddress1Editor1.Font = New System.Drawing.Font("", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CompanyAddress1Editor1.Label = ""
        Me.CompanyAddress1Editor1.LabelFont = New System.Drawing.Font("", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CompanyAddress1Editor1.LabelForeColor = System.Drawing.SystemColors.ControlText
        Me.CompanyAddress1Editor1.LabelOrientation = Common.LabelOrientation.Top
        Me.CompanyAddress1Editor1.Location = New System.Drawing.Point(30, 33)
        Me.CompanyAddress1Editor1.Multiline = False
        Me.CompanyAddress1Editor1.Name = "CompanyAddress1Editor1"
        Me.CompanyAddress1Editor1.Size = New System.Drawing.Size(375, 40)
        Me.CompanyAddress1Editor1.TabIndex = 0
        '
        'CompanyZipCodeEditor1
        '
        Me.CompanyZipCodeEditor1.BackColor = System.Drawing.SystemColors.Window
        Me.CompanyZipCodeEditor1.BorderColor = System.Drawing.SystemColors.ActiveBorder
        Me.CompanyZipCodeEditor1.Font = New System.Drawing.Font("", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CompanyZipCodeEditor1.Label = ""
        Me.CompanyZipCodeEditor1.LabelFont = New System.Drawing.Font("", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CompanyZipCodeEditor1.LabelForeColor = System.Drawing.SystemColors.ControlText
        Me.CompanyZipCodeEditor1.LabelOrientation = Common.LabelOrientation.Top
        Me.CompanyZipCodeEditor1.Location = New System.Drawing.Point(221, 206)
        Me.CompanyZipCodeEditor1.Name = "CompanyZipCodeEditor1"
        Me.CompanyZipCodeEditor1.Size = New System.Drawing.Size(185, 40)
        Me.CompanyZipCodeEditor1.TabIndex = 5
        Me.CompanyZipCodeEditor1.Text = ""
        '
        'pnlOptions
        '
        Me.pnlOptions.Controls.Add(Me.CompanyUseChangeLogEditor1)
        Me.pnlOptions.Controls.Add(Me.CompanyAllowRemindersEditor1)
        Me.pnlOptions.Controls.Add(Me.CompanyFirstValidPostingDateEditor1)
        Me.pnlOptions.Controls.Add(Me.CompanyFirstDayOfWeekDayIDEditor1)
        Me.pnlOptions.Controls.Add(Me.CompanyPrintZeroLinesEditor1)
        Me.pnlOptions.Location = New System.Drawing.Point(0, 0)
        Me.pnlOptions.Name = "pnlOptions"
        Me.pnlOptions.Size = New System.Drawing.Size(0, 0)
        Me.pnlOptions.Text = ""
        '
        'CompanyUseChangeLogEditor1
        '
        Me.CompanyUseChangeLogEditor1.Location = New System.Drawing.Point(178, 50)
        Me.CompanyUseChangeLogEditor1.Name = "CompanyUseChangeLogEditor1"
        Me.CompanyUseChangeLogEditor1.Size = New System.Drawing.Size(128, 21)
        Me.CompanyUseChangeLogEditor1.TabIndex = 1
        Me.CompanyUseChangeLogEditor1.Text = ""
        '
        'CompanyAllowRemindersEditor1
        '
        Me.CompanyAllowRemindersEditor1.Location = New System.Drawing.Point(34, 50)
        Me.CompanyAllowRemindersEditor1.Name = "CompanyAllowRemindersEditor1"
        Me.CompanyAllowRemindersEditor1.Size = New System.Drawing.Size(134, 21)
        Me.CompanyAllowRemindersEditor1.TabIndex = 0
        Me.CompanyAllowRemindersEditor1.Text = ""
        '
        'CompanyFirstValidPostingDateEditor1
        '
        Me.CompanyFirstValidPostingDateEditor1.AllowDrop = True
        Me.CompanyFirstValidPostingDateEditor1.BackColor = System.Drawing.SystemColors.Window
        Me.CompanyFirstValidPostingDateEditor1.BorderColor = System.Drawing.SystemColors.ActiveBorder
        Me.CompanyFirstValidPostingDateEditor1.Enabled = True
        Me.CompanyFirstValidPostingDateEditor1.Font = New System.Drawing.Font("", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CompanyFirstValidPostingDateEditor1.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.CompanyFirstValidPostingDateEditor1.Label = ""
        Me.CompanyFirstValidPostingDateEditor1.LabelFont = New System.Drawing.Font("", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CompanyFirstValidPostingDateEditor1.LabelForeColor = System.Drawing.SystemColors.ControlText
        Me.CompanyFirstValidPostingDateEditor1.LabelOrientation = Common.LabelOrientation.Top
        Me.CompanyFirstValidPostingDateEditor1.Location = New System.Drawing.Point(34, 97)
        Me.CompanyFirstValidPostingDateEditor1.Name = "CompanyFirstValidPostingDateEditor1"
        Me.CompanyFirstValidPostingDateEditor1.Size = New System.Drawing.Size(185, 40)
        Me.CompanyFirstValidPostingDateEditor1.TabIndex = 3
        Me.CompanyFirstValidPostingDateEditor1.Value = New Date(2007, 3, 22, 22, 54, 35, 0)
        '
        'CompanyFirstDayOfWeekDayIDEditor1
        '
        Me.CompanyFirstDayOfWeekDayIDEditor1.AllowDrop = True
        Me.CompanyFirstDayOfWeekDayIDEditor1.BackColor = System.Drawing.SystemColors.Window
        Me.CompanyFirstDayOfWeekDayIDEditor1.BorderColor = System.Drawing.SystemColors.ActiveBorder
        Me.CompanyFirstDayOfWeekDayIDEditor1.Enabled = True
        Me.CompanyFirstDayOfWeekDayIDEditor1.Font = New System.Drawing.Font("", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CompanyFirstDayOfWeekDayIDEditor1.Label = ""
        Me.CompanyFirstDayOfWeekDayIDEditor1.LabelFont = New System.Drawing.Font("", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CompanyFirstDayOfWeekDayIDEditor1.LabelForeColor = System.Drawing.SystemColors.ControlText
        Me.CompanyFirstDayOfWeekDayIDEditor1.LabelOrientation = Common.LabelOrientation.Top
        Me.CompanyFirstDayOfWeekDayIDEditor1.Location = New System.Drawing.Point(34, 166)
        Me.CompanyFirstDayOfWeekDayIDEditor1.Name = "CompanyFirstDayOfWeekDayIDEditor1"
        Me.CompanyFirstDayOfWeekDayIDEditor1.SelectedValue = 0
        Me.CompanyFirstDayOfWeekDayIDEditor1.Size = New System.Drawing.Size(185, 40)
        Me.CompanyFirstDayOfWeekDayIDEditor1.TabIndex = 4
        '
        'CompanyPrintZeroLinesEditor1
        '
        Me.CompanyPrintZeroLinesEditor1.Location = New System.Drawing.Point(316, 50)
        Me.CompanyPrintZeroLinesEditor1.Name = "CompanyPrintZeroLinesEditor1"
        Me.CompanyPrintZeroLinesEditor1.Size = New System.Drawing.Size(125, 21)
        Me.CompanyPrintZeroLinesEditor1.TabIndex = 2
        Me.CompanyPrintZeroLinesEditor1.Text = ""
        '
        'pnlFiles
        '
        Me.pnlFiles.Controls.Add(Me.btnTemplate)
        Me.pnlFiles.Controls.Add(Me.btnShared)
        Me.pnlFiles.Controls.Add(Me.GroupBox6)
        Me.pnlFiles.Controls.Add(Me.btnLogo)
        Me.pnlFiles.Controls.Add(Me.CompanyLogoEditor1)
        Me.pnlFiles.Controls.Add(Me.CompanySharedDirectoryEditor1)
        Me.pnlFiles.Controls.Add(Me.CompanyTemplateDirectoryEditor1)
        Me.pnlFiles.Location = New System.Drawing.Point(0, 0)
        Me.pnlFiles.Name = "pnlFiles"
        Me.pnlFiles.Size = New System.Drawing.Size(0, 0)
        Me.pnlFiles.Text = ""
        '
        'btnTemplate
        '
        Me.btnTemplate.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnTemplate.Location = New System.Drawing.Point(436, 170)
        Me.btnTemplate.Name = "btnTemplate"
        Me.btnTemplate.Size = New System.Drawing.Size(32, 23)
        Me.btnTemplate.TabIndex = 5
        Me.btnTemplate.Text = ""
        Me.btnTemplate.UseVisualStyleBackColor = True
        '
        'btnShared
        '
        Me.btnShared.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnShared.Location = New System.Drawing.Point(436, 113)
        Me.btnShared.Name = "btnShared"
        Me.btnShared.Size = New System.Drawing.Size(32, 23)
        Me.btnShared.TabIndex = 3
        Me.btnShared.Text = ""
        Me.btnShared.UseVisualStyleBackColor = True
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.labBackup)
        Me.GroupBox6.Controls.Add(Me.btnMove)
        Me.GroupBox6.Controls.Add(Me.btnBackup)
        Me.GroupBox6.Controls.Add(Me.btnOpen)
        Me.GroupBox6.Controls.Add(Me.txtDatabase)
        Me.GroupBox6.Location = New System.Drawing.Point(22, 252)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(468, 107)
        Me.GroupBox6.TabIndex = 0
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = ""
        '
        'labBackup
        '
        Me.labBackup.AutoSize = True
        Me.labBackup.Location = New System.Drawing.Point(16, 66)
        Me.labBackup.Name = "labBackup"
        Me.labBackup.Size = New System.Drawing.Size(102, 13)
        Me.labBackup.TabIndex = 13
        Me.labBackup.Text = ""
        '
        'btnMove
        '
        Me.btnMove.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnMove.Location = New System.Drawing.Point(281, 66)
        Me.btnMove.Name = "btnMove"
        Me.btnMove.Size = New System.Drawing.Size(81, 23)
        Me.btnMove.TabIndex = 2
        Me.btnMove.Text = ""
        Me.btnMove.UseVisualStyleBackColor = True
        '
        'btnBackup
        '
        Me.btnBackup.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnBackup.Location = New System.Drawing.Point(371, 66)
        Me.btnBackup.Name = "btnBackup"
        Me.btnBackup.Size = New System.Drawing.Size(75, 23)
        Me.btnBackup.TabIndex = 3
        Me.btnBackup.Text = ""
        Me.btnBackup.UseVisualStyleBackColor = True
        '
        'btnOpen
        '
        Me.btnOpen.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnOpen.Location = New System.Drawing.Point(414, 26)
        Me.btnOpen.Name = "btnOpen"
        Me.btnOpen.Size = New System.Drawing.Size(32, 23)
        Me.btnOpen.TabIndex = 1
        Me.btnOpen.Text = ""
        Me.btnOpen.UseVisualStyleBackColor = True
        '
        'txtDatabase
        '
        Me.txtDatabase.Location = New System.Drawing.Point(19, 28)
        Me.txtDatabase.Name = "txtDatabase"
        Me.txtDatabase.Size = New System.Drawing.Size(382, 21)
        Me.txtDatabase.TabIndex = 0
        '
        'btnLogo
        '
        Me.btnLogo.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnLogo.Location = New System.Drawing.Point(436, 57)
        Me.btnLogo.Name = "btnLogo"
        Me.btnLogo.Size = New System.Drawing.Size(32, 23)
        Me.btnLogo.TabIndex = 1
        Me.btnLogo.Text = ""
        Me.btnLogo.UseVisualStyleBackColor = True
        '
        'CompanyLogoEditor1
        '
        Me.CompanyLogoEditor1.BackColor = System.Drawing.SystemColors.Window
        Me.CompanyLogoEditor1.BorderColor = System.Drawing.SystemColors.ActiveBorder
        Me.CompanyLogoEditor1.Font = New System.Drawing.Font("", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CompanyLogoEditor1.Label = ""
        Me.CompanyLogoEditor1.LabelFont = New System.Drawing.Font("", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CompanyLogoEditor1.LabelForeColor = System.Drawing.SystemColors.ControlText
        Me.CompanyLogoEditor1.LabelOrientation = Common.LabelOrientation.Top
        Me.CompanyLogoEditor1.Location = New System.Drawing.Point(22, 44)
        Me.CompanyLogoEditor1.Multiline = False
        Me.CompanyLogoEditor1.Name = "CompanyLogoEditor1"
        Me.CompanyLogoEditor1.Size = New System.Drawing.Size(408, 40)
        Me.CompanyLogoEditor1.TabIndex = 0
        '
        'CompanySharedDirectoryEditor1
        '
        Me.CompanySharedDirectoryEditor1.BackColor = System.Drawing.SystemColors.Window
        Me.CompanySharedDirectoryEditor1.BorderColor = System.Drawing.SystemColors.ActiveBorder
        Me.CompanySharedDirectoryEditor1.Font = New System.Drawing.Font("", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CompanySharedDirectoryEditor1.Label = ""
        Me.CompanySharedDirectoryEditor1.LabelFont = New System.Drawing.Font("", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CompanySharedDirectoryEditor1.LabelForeColor = System.Drawing.SystemColors.ControlText
        Me.CompanySharedDirectoryEditor1.LabelOrientation = Common.LabelOrientation.Top
        Me.CompanySharedDirectoryEditor1.Location = New System.Drawing.Point(22, 100)
        Me.CompanySharedDirectoryEditor1.Multiline = False
        Me.CompanySharedDirectoryEditor1.Name = "CompanySharedDirectoryEditor1"
        Me.CompanySharedDirectoryEditor1.Size = New System.Drawing.Size(408, 40)
        Me.CompanySharedDirectoryEditor1.TabIndex = 2
        '
        'CompanyTemplateDirectoryEditor1
        '
        Me.CompanyTemplateDirectoryEditor1.BackColor = System.Drawing.SystemColors.Window
        Me.CompanyTemplateDirectoryEditor1.BorderColor = System.Drawing.SystemColors.ActiveBorder
        Me.CompanyTemplateDirectoryEditor1.Font = New System.Drawing.Font("", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CompanyTemplateDirectoryEditor1.Label = ""
        Me.CompanyTemplateDirectoryEditor1.LabelFont = New System.Drawing.Font("", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CompanyTemplateDirectoryEditor1.LabelForeColor = System.Drawing.SystemColors.ControlText
        Me.CompanyTemplateDirectoryEditor1.LabelOrientation = Common.LabelOrientation.Top
        Me.CompanyTemplateDirectoryEditor1.Location = New System.Drawing.Point(22, 157)
        Me.CompanyTemplateDirectoryEditor1.Multiline = False
        Me.CompanyTemplateDirectoryEditor1.Name = "CompanyTemplateDirectoryEditor1"
        Me.CompanyTemplateDirectoryEditor1.Size = New System.Drawing.Size(408, 40)
        Me.CompanyTemplateDirectoryEditor1.TabIndex = 4
        '
        'ToolTip1
        '
        Me.ToolTip1.ToolTipTitle = ""
        '
        'CompanySettingsView
        '
        Me.Controls.Add(Me.Navigation)
        Me.Controls.Add(Me.PanelManager1)
        Me.Font = New System.Drawing.Font("", 8.25!)
        Me.Name = "CompanySettingsView"
        Me.Padding = New System.Windows.Forms.Padding(3)
        Me.Size = New System.Drawing.Size(680, 500)
        Me.PanelManager1.ResumeLayout(False)
        Me.pnlGeneral.ResumeLayout(False)
        Me.pnlLocation.ResumeLayout(False)
        Me.pnlAddress.ResumeLayout(False)
        Me.pnlOptions.ResumeLayout(False)
        Me.pnlFiles.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Navigation As DevComponents.DotNetBar.ItemPanel
    Friend WithEvents PanelManager1 As Common.PanelManager
    Friend WithEvents pnlGeneral As Common.ManagedPanel
    Friend WithEvents pnlLocation As Common.ManagedPanel
    Friend WithEvents LocationListPane1 As LocationListPane
    Friend WithEvents navLocation As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents navGeneral As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents FocusProvider1 As Common.XPFocusProvider
    Friend WithEvents CompanyAddress1Editor1 As Framework.Gui.Editors.CompanyAddress1
    Friend WithEvents CompanyAddress2Editor1 As Framework.Gui.Editors.CompanyAddress2
    Friend WithEvents CompanyAllowRemindersEditor1 As Framework.Gui.Editors.CompanyAllowReminders
    Friend WithEvents CompanyCityIDEditor1 As Framework.Gui.Editors.CompanyCityID
    Friend WithEvents CompanyCountyIDEditor1 As Framework.Gui.Editors.CompanyCountyID
    Friend WithEvents CompanyDistrictIDEditor1 As Framework.Gui.Editors.CompanyDistrictID
    Friend WithEvents CompanyEmailEditor1 As Framework.Gui.Editors.CompanyEmail
    Friend WithEvents CompanyFaxNumberEditor1 As Framework.Gui.Editors.CompanyFaxNumber
    Friend WithEvents CompanyFirstDayOfWeekDayIDEditor1 As Framework.Gui.Editors.CompanyFirstDayOfWeekDayID
    Friend WithEvents CompanyFirstValidPostingDateEditor1 As Framework.Gui.Editors.CompanyFirstValidPostingDate
    Friend WithEvents CompanyTaxNumberEditor1 As Framework.Gui.Editors.CompanyTaxNumber
    Friend WithEvents CompanyLegalNameEditor1 As Framework.Gui.Editors.CompanyLegalName
    Friend WithEvents CompanyLogoEditor1 As Framework.Gui.Editors.CompanyLogo
    Friend WithEvents CompanyNameEditor1 As Framework.Gui.Editors.CompanyName
    Friend WithEvents CompanyPhoneNumberEditor1 As Framework.Gui.Editors.CompanyPhoneNumber
    Friend WithEvents CompanyPrintZeroLinesEditor1 As Framework.Gui.Editors.CompanyPrintZeroLines
    Friend WithEvents CompanySharedDirectoryEditor1 As Framework.Gui.Editors.CompanySharedDirectory
    Friend WithEvents CompanyStartDateTimeEditor1 As Framework.Gui.Editors.CompanyStartDateTime
    Friend WithEvents CompanyTemplateDirectoryEditor1 As Framework.Gui.Editors.CompanyTemplateDirectory
    Friend WithEvents CompanyUseChangeLogEditor1 As Framework.Gui.Editors.CompanyUseChangeLog
    Friend WithEvents CompanyWebsiteEditor1 As Framework.Gui.Editors.CompanyWebsite
    Friend WithEvents CompanyZipCodeEditor1 As Framework.Gui.Editors.CompanyZipCode
    Friend WithEvents navAddress As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents navOptions As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents pnlAddress As Common.ManagedPanel
    Friend WithEvents pnlOptions As Common.ManagedPanel
    Friend WithEvents btnLogo As System.Windows.Forms.Button
    Friend WithEvents pnlFiles As Common.ManagedPanel
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents btnMove As System.Windows.Forms.Button
    Friend WithEvents btnBackup As System.Windows.Forms.Button
    Friend WithEvents btnOpen As System.Windows.Forms.Button
    Friend WithEvents txtDatabase As System.Windows.Forms.TextBox
    Friend WithEvents btnTemplate As System.Windows.Forms.Button
    Friend WithEvents btnShared As System.Windows.Forms.Button
    Friend WithEvents labBackup As System.Windows.Forms.Label
    Private WithEvents navFiles As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class
