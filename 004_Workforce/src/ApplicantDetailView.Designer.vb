<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ApplicantDetailView

    Inherits Framework.Gui.ApplicantBaseView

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
        Me.NavigationPanel = New DevComponents.DotNetBar.ItemPanel()
        Me.GeneralNavItem = New DevComponents.DotNetBar.ButtonItem()
        Me.DetailNavItem = New DevComponents.DotNetBar.ButtonItem()
        Me.ContactNavItem = New DevComponents.DotNetBar.ButtonItem()
        Me.CommentNavItem = New DevComponents.DotNetBar.ButtonItem()
        Me.ApplicationNavItem = New DevComponents.DotNetBar.ButtonItem()
        Me.MainPanelManager = New Common.PanelManager()
        Me.GeneralPanel = New Common.ManagedPanel()
        Me.DistrictLabel = New System.Windows.Forms.Label()
        Me.DistrictIdEditor = New Framework.Gui.Editors.ApplicantDistrictID()
        Me.Address1Editor = New Framework.Gui.Editors.ApplicantAddress1()
        Me.Address2Editor = New Framework.Gui.Editors.ApplicantAddress2()
        Me.Address3Editor = New Framework.Gui.Editors.ApplicantAddress3()
        Me.CityEditor = New Framework.Gui.Editors.ApplicantCity()
        Me.FirstNameEditor = New Framework.Gui.Editors.ApplicantFirstName()
        Me.IsMobileEditor = New Framework.Gui.Editors.ApplicantIsMobile()
        Me.LastNameEditor = New Framework.Gui.Editors.ApplicantLastName()
        Me.MiddleNameEditor = New Framework.Gui.Editors.ApplicantMiddleName()
        Me.ZipEditor = New Framework.Gui.Editors.ApplicantZip()
        Me.TopSeparatorLine = New SeparatorLine()
        Me.ApplicationPanel = New Common.ManagedPanel()
        Me.ApplicationListPane1 = New ApplicationListPane()
        Me.DetailPanel = New Common.ManagedPanel()
        Me.ApplicationDateEditor = New Framework.Gui.Editors.ApplicantApplicationDate()
        Me.SectionLabel = New System.Windows.Forms.Label()
        Me.ExemptionsEditor = New Framework.Gui.Editors.ApplicantExemptions()
        Me.BirthDateEditor = New Framework.Gui.Editors.ApplicantBirthDate()
        Me.CodeIdEditor = New Framework.Gui.Editors.ApplicantCodeID()
        Me.WagesEditor = New Framework.Gui.Editors.ApplicantWages()
        Me.TaxNumberEditor = New Framework.Gui.Editors.ApplicantTaxNumber()
        Me.GenderTypeIdEditor = New Framework.Gui.Editors.ApplicantGenderTypeID()
        Me.BottomSeparatorLine = New SeparatorLine()
        Me.ContactPanel = New Common.ManagedPanel()
        Me.HomePhoneEditor = New Framework.Gui.Editors.ApplicantHomePhone()
        Me.EmailEditor = New Framework.Gui.Editors.ApplicantEmail()
        Me.CellPhoneEditor = New Framework.Gui.Editors.ApplicantCellPhone()
        Me.OfficePhoneEditor = New Framework.Gui.Editors.ApplicantOfficePhone()
        Me.FaxPhoneEditor = New Framework.Gui.Editors.ApplicantFaxPhone()
        Me.CommentPanel = New Common.ManagedPanel()
        Me.DegreesEditor = New Framework.Gui.Editors.ApplicantDegrees()
        Me.CommentsEditor = New Framework.Gui.Editors.ApplicantComments()
        Me.LanguagesEditor = New Framework.Gui.Editors.ApplicantLanguages()
        Me.ReferenceIdEditor = New Framework.Gui.Editors.ApplicantReferenceID()
        Me.VeteranTypeIdEditor = New Framework.Gui.Editors.ApplicantVeteranTypeID()
        Me.FocusProvider = New Common.XPFocusProvider(Me.components)
        Me.HelpToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.ConvertLink = New System.Windows.Forms.LinkLabel()
        Me.OfferLink = New System.Windows.Forms.LinkLabel()
        Me.HeaderCaption = New CaptionControl()
        Me.MainPanelManager.SuspendLayout()
        Me.GeneralPanel.SuspendLayout()
        Me.ApplicationPanel.SuspendLayout()
        Me.DetailPanel.SuspendLayout()
        Me.ContactPanel.SuspendLayout()
        Me.CommentPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'NavigationPanel
        '
        Me.NavigationPanel.BackgroundStyle.BackColor = System.Drawing.Color.White
        Me.NavigationPanel.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.NavigationPanel.BackgroundStyle.BorderBottomWidth = 1
        Me.NavigationPanel.BackgroundStyle.BorderColor = System.Drawing.Color.CornflowerBlue
        Me.NavigationPanel.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.NavigationPanel.BackgroundStyle.BorderLeftWidth = 1
        Me.NavigationPanel.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.NavigationPanel.BackgroundStyle.BorderRightWidth = 1
        Me.NavigationPanel.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.NavigationPanel.BackgroundStyle.BorderTopWidth = 1
        Me.NavigationPanel.BackgroundStyle.PaddingBottom = 1
        Me.NavigationPanel.BackgroundStyle.PaddingLeft = 1
        Me.NavigationPanel.BackgroundStyle.PaddingRight = 1
        Me.NavigationPanel.BackgroundStyle.PaddingTop = 1
        Me.NavigationPanel.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.GeneralNavItem, Me.DetailNavItem, Me.ContactNavItem, Me.CommentNavItem, Me.ApplicationNavItem})
        Me.NavigationPanel.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.NavigationPanel.LicenseKey = "YOUR-DOTNETBAR-LICENSE-KEY"
        Me.NavigationPanel.Location = New System.Drawing.Point(6, 29)
        Me.NavigationPanel.Name = "NavigationPanel"
        Me.NavigationPanel.Size = New System.Drawing.Size(150, 241)
        Me.NavigationPanel.TabIndex = 0
        '
        'GeneralNavItem
        '
        Me.GeneralNavItem.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.GeneralNavItem.Checked = True
        Me.GeneralNavItem.Image = Resources2.GetBitmap39()
        Me.GeneralNavItem.ImagePaddingHorizontal = 8
        Me.GeneralNavItem.Name = "GeneralNavItem"
        Me.GeneralNavItem.Text = ""
        Me.GeneralNavItem.Tooltip = ""
        '
        'DetailNavItem
        '
        Me.DetailNavItem.BeginGroup = True
        Me.DetailNavItem.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.DetailNavItem.Image = Resources2.GetBitmap36()
        Me.DetailNavItem.ImagePaddingHorizontal = 8
        Me.DetailNavItem.Name = "DetailNavItem"
        Me.DetailNavItem.Text = ""
        Me.DetailNavItem.Tooltip = ""
        '
        'ContactNavItem
        '
        Me.ContactNavItem.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.ContactNavItem.Image = Resources2.GetBitmap36()
        Me.ContactNavItem.ImagePaddingHorizontal = 8
        Me.ContactNavItem.Name = "ContactNavItem"
        Me.ContactNavItem.Text = ""
        Me.ContactNavItem.Tooltip = ""
        '
        'CommentNavItem
        '
        Me.CommentNavItem.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.CommentNavItem.Image = Resources2.GetBitmap36()
        Me.CommentNavItem.ImagePaddingHorizontal = 8
        Me.CommentNavItem.Name = "CommentNavItem"
        Me.CommentNavItem.Text = ""
        Me.CommentNavItem.Tooltip = ""
        '
        'ApplicationNavItem
        '
        Me.ApplicationNavItem.BeginGroup = True
        Me.ApplicationNavItem.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.ApplicationNavItem.Image = Resources2.GetBitmap82()
        Me.ApplicationNavItem.ImagePaddingHorizontal = 8
        Me.ApplicationNavItem.Name = "ApplicationNavItem"
        Me.ApplicationNavItem.Text = ""
        '
        'MainPanelManager
        '
        Me.MainPanelManager.BackColor = System.Drawing.Color.White
        Me.MainPanelManager.Controls.Add(Me.GeneralPanel)
        Me.MainPanelManager.Controls.Add(Me.ApplicationPanel)
        Me.MainPanelManager.Controls.Add(Me.DetailPanel)
        Me.MainPanelManager.Controls.Add(Me.ContactPanel)
        Me.MainPanelManager.Controls.Add(Me.CommentPanel)
        Me.MainPanelManager.Dock = System.Windows.Forms.DockStyle.Right
        Me.MainPanelManager.Location = New System.Drawing.Point(167, 23)
        Me.MainPanelManager.Name = "MainPanelManager"
        Me.MainPanelManager.SelectedIndex = 0
        Me.MainPanelManager.SelectedPanel = Me.GeneralPanel
        Me.MainPanelManager.Size = New System.Drawing.Size(510, 474)
        Me.MainPanelManager.TabIndex = 0
        '
        'GeneralPanel
        '
        Me.GeneralPanel.Controls.Add(Me.DistrictLabel)
        Me.GeneralPanel.Controls.Add(Me.DistrictIdEditor)
        Me.GeneralPanel.Controls.Add(Me.Address1Editor)
        Me.GeneralPanel.Controls.Add(Me.Address2Editor)
        Me.GeneralPanel.Controls.Add(Me.Address3Editor)
        Me.GeneralPanel.Controls.Add(Me.CityEditor)
        Me.GeneralPanel.Controls.Add(Me.FirstNameEditor)
        Me.GeneralPanel.Controls.Add(Me.IsMobileEditor)
        Me.GeneralPanel.Controls.Add(Me.LastNameEditor)
        Me.GeneralPanel.Controls.Add(Me.MiddleNameEditor)
        Me.GeneralPanel.Controls.Add(Me.ZipEditor)
        Me.GeneralPanel.Controls.Add(Me.TopSeparatorLine)
        Me.GeneralPanel.Location = New System.Drawing.Point(0, 0)
        Me.GeneralPanel.Name = "GeneralPanel"
        Me.GeneralPanel.Size = New System.Drawing.Size(510, 474)
        Me.GeneralPanel.Text = ""
        '
        'DistrictLabel
        '
        Me.DistrictLabel.AutoSize = True
        Me.DistrictLabel.Font = New System.Drawing.Font("", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DistrictLabel.ForeColor = System.Drawing.Color.DarkBlue
        Me.DistrictLabel.Location = New System.Drawing.Point(22, 158)
        Me.DistrictLabel.Name = "DistrictLabel"
        Me.DistrictLabel.Size = New System.Drawing.Size(67, 16)
        Me.DistrictLabel.TabIndex = 32
        Me.DistrictLabel.Text = ""
        '
        'DistrictIdEditor
        '
        Me.DistrictIdEditor.AllowAddNewItem = False
        Me.DistrictIdEditor.AllowDrop = True
        Me.DistrictIdEditor.BackColor = System.Drawing.SystemColors.Window
        Me.DistrictIdEditor.BorderColor = System.Drawing.SystemColors.ActiveBorder
        Me.DistrictIdEditor.Enabled = True
        Me.DistrictIdEditor.Font = New System.Drawing.Font("", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DistrictIdEditor.Label = ""
        Me.DistrictIdEditor.LabelFont = New System.Drawing.Font("", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DistrictIdEditor.LabelForeColor = System.Drawing.SystemColors.ControlText
        Me.DistrictIdEditor.LabelOrientation = Common.LabelOrientation.Top
        Me.DistrictIdEditor.Location = New System.Drawing.Point(32, 300)
        Me.DistrictIdEditor.Name = "DistrictIdEditor"
        Me.DistrictIdEditor.Size = New System.Drawing.Size(185, 40)
        Me.DistrictIdEditor.TabIndex = 8
        '
        'Address1Editor
        '
        Me.Address1Editor.BackColor = System.Drawing.SystemColors.Window
        Me.Address1Editor.BorderColor = System.Drawing.SystemColors.ActiveBorder
        Me.Address1Editor.Font = New System.Drawing.Font("", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Address1Editor.Label = ""
        Me.Address1Editor.LabelFont = New System.Drawing.Font("", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Address1Editor.LabelForeColor = System.Drawing.SystemColors.ControlText
        Me.Address1Editor.LabelOrientation = Common.LabelOrientation.Top
        Me.Address1Editor.Location = New System.Drawing.Point(32, 194)
        Me.Address1Editor.Multiline = False
        Me.Address1Editor.Name = "Address1Editor"
        Me.Address1Editor.Size = New System.Drawing.Size(185, 41)
        Me.Address1Editor.TabIndex = 4
        '
        'Address2Editor
        '
        Me.Address2Editor.BackColor = System.Drawing.SystemColors.Window
        Me.Address2Editor.BorderColor = System.Drawing.SystemColors.ActiveBorder
        Me.Address2Editor.Font = New System.Drawing.Font("", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Address2Editor.Label = ""
        Me.Address2Editor.LabelFont = New System.Drawing.Font("", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Address2Editor.LabelForeColor = System.Drawing.SystemColors.ControlText
        Me.Address2Editor.LabelOrientation = Common.LabelOrientation.Top
        Me.Address2Editor.Location = New System.Drawing.Point(237, 194)
        Me.Address2Editor.Multiline = False
        Me.Address2Editor.Name = "Address2Editor"
        Me.Address2Editor.Size = New System.Drawing.Size(185, 41)
        Me.Address2Editor.TabIndex = 5
        '
        'Address3Editor
        '
        Me.Address3Editor.BackColor = System.Drawing.SystemColors.Window
        Me.Address3Editor.BorderColor = System.Drawing.SystemColors.ActiveBorder
        Me.Address3Editor.Font = New System.Drawing.Font("", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Address3Editor.Label = ""
        Me.Address3Editor.LabelFont = New System.Drawing.Font("", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Address3Editor.LabelForeColor = System.Drawing.SystemColors.ControlText
        Me.Address3Editor.LabelOrientation = Common.LabelOrientation.Top
        Me.Address3Editor.Location = New System.Drawing.Point(32, 247)
        Me.Address3Editor.Multiline = False
        Me.Address3Editor.Name = "Address3Editor"
        Me.Address3Editor.Size = New System.Drawing.Size(185, 41)
        Me.Address3Editor.TabIndex = 6
        '
        'CityEditor
        '
        Me.CityEditor.BackColor = System.Drawing.SystemColors.Window
        Me.CityEditor.BorderColor = System.Drawing.SystemColors.ActiveBorder
        Me.CityEditor.Font = New System.Drawing.Font("", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CityEditor.Label = ""
        Me.CityEditor.LabelFont = New System.Drawing.Font("", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CityEditor.LabelForeColor = System.Drawing.SystemColors.ControlText
        Me.CityEditor.LabelOrientation = Common.LabelOrientation.Top
        Me.CityEditor.Location = New System.Drawing.Point(237, 247)
        Me.CityEditor.Multiline = False
        Me.CityEditor.Name = "CityEditor"
        Me.CityEditor.Size = New System.Drawing.Size(185, 41)
        Me.CityEditor.TabIndex = 7
        '
        'FirstNameEditor
        '
        Me.FirstNameEditor.BackColor = System.Drawing.SystemColors.Window
        Me.FirstNameEditor.BorderColor = System.Drawing.SystemColors.ActiveBorder
        Me.FirstNameEditor.Font = New System.Drawing.Font("", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FirstNameEditor.Label = ""
        Me.FirstNameEditor.LabelFont = New System.Drawing.Font("", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FirstNameEditor.LabelForeColor = System.Drawing.SystemColors.ControlText
        Me.FirstNameEditor.LabelOrientation = Common.LabelOrientation.Top
        Me.FirstNameEditor.Location = New System.Drawing.Point(32, 55)
        Me.FirstNameEditor.Multiline = False
        Me.FirstNameEditor.Name = "FirstNameEditor"
        Me.FirstNameEditor.Size = New System.Drawing.Size(185, 41)
        Me.FirstNameEditor.TabIndex = 1
        '
        'IsMobileEditor
        '
        Me.IsMobileEditor.Location = New System.Drawing.Point(32, 17)
        Me.IsMobileEditor.Name = "IsMobileEditor"
        Me.IsMobileEditor.Size = New System.Drawing.Size(185, 32)
        Me.IsMobileEditor.TabIndex = 0
        Me.IsMobileEditor.Text = ""
        '
        'LastNameEditor
        '
        Me.LastNameEditor.BackColor = System.Drawing.SystemColors.Window
        Me.LastNameEditor.BorderColor = System.Drawing.SystemColors.ActiveBorder
        Me.LastNameEditor.Font = New System.Drawing.Font("", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LastNameEditor.Label = ""
        Me.LastNameEditor.LabelFont = New System.Drawing.Font("", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LastNameEditor.LabelForeColor = System.Drawing.SystemColors.ControlText
        Me.LastNameEditor.LabelOrientation = Common.LabelOrientation.Top
        Me.LastNameEditor.Location = New System.Drawing.Point(32, 101)
        Me.LastNameEditor.Multiline = False
        Me.LastNameEditor.Name = "LastNameEditor"
        Me.LastNameEditor.Size = New System.Drawing.Size(185, 41)
        Me.LastNameEditor.TabIndex = 3
        '
        'MiddleNameEditor
        '
        Me.MiddleNameEditor.BackColor = System.Drawing.SystemColors.Window
        Me.MiddleNameEditor.BorderColor = System.Drawing.SystemColors.ActiveBorder
        Me.MiddleNameEditor.Font = New System.Drawing.Font("", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MiddleNameEditor.Label = ""
        Me.MiddleNameEditor.LabelFont = New System.Drawing.Font("", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MiddleNameEditor.LabelForeColor = System.Drawing.SystemColors.ControlText
        Me.MiddleNameEditor.LabelOrientation = Common.LabelOrientation.Top
        Me.MiddleNameEditor.Location = New System.Drawing.Point(237, 56)
        Me.MiddleNameEditor.Multiline = False
        Me.MiddleNameEditor.Name = "MiddleNameEditor"
        Me.MiddleNameEditor.Size = New System.Drawing.Size(185, 41)
        Me.MiddleNameEditor.TabIndex = 2
        '
        'ZipEditor
        '
        Me.ZipEditor.BackColor = System.Drawing.SystemColors.Window
        Me.ZipEditor.BorderColor = System.Drawing.SystemColors.ActiveBorder
        Me.ZipEditor.Font = New System.Drawing.Font("", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ZipEditor.Label = ""
        Me.ZipEditor.LabelFont = New System.Drawing.Font("", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ZipEditor.LabelForeColor = System.Drawing.SystemColors.ControlText
        Me.ZipEditor.LabelOrientation = Common.LabelOrientation.Top
        Me.ZipEditor.Location = New System.Drawing.Point(237, 300)
        Me.ZipEditor.Multiline = False
        Me.ZipEditor.Name = "ZipEditor"
        Me.ZipEditor.Size = New System.Drawing.Size(185, 41)
        Me.ZipEditor.TabIndex = 9
        Me.ZipEditor.Text = ""
        '
        'TopSeparatorLine
        '
        Me.TopSeparatorLine.BackColor = System.Drawing.Color.Transparent
        Me.TopSeparatorLine.SetLineColor(System.Drawing.Color.CornflowerBlue)
        Me.TopSeparatorLine.Location = New System.Drawing.Point(95, 164)
        Me.TopSeparatorLine.Name = "TopSeparatorLine"
        Me.TopSeparatorLine.Size = New System.Drawing.Size(383, 10)
        Me.TopSeparatorLine.TabIndex = 31
        '
        'ApplicationPanel
        '
        Me.ApplicationPanel.Controls.Add(Me.ApplicationListPane1)
        Me.ApplicationPanel.Location = New System.Drawing.Point(0, 0)
        Me.ApplicationPanel.Name = "ApplicationPanel"
        Me.ApplicationPanel.Padding = New System.Windows.Forms.Padding(1)
        Me.ApplicationPanel.Size = New System.Drawing.Size(0, 0)
        Me.ApplicationPanel.Text = ""
        '
        'ApplicationListPane1
        '
        Me.ApplicationListPane1.Cursor = System.Windows.Forms.Cursors.Default
        Me.ApplicationListPane1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ApplicationListPane1.Font = New System.Drawing.Font("", 8.25!)
        Me.ApplicationListPane1.Location = New System.Drawing.Point(1, 1)
        Me.ApplicationListPane1.Name = "ApplicationListPane1"
        Me.ApplicationListPane1.Size = New System.Drawing.Size(0, 0)
        Me.ApplicationListPane1.TabIndex = 0
        '
        'DetailPanel
        '
        Me.DetailPanel.Controls.Add(Me.ApplicationDateEditor)
        Me.DetailPanel.Controls.Add(Me.SectionLabel)
        Me.DetailPanel.Controls.Add(Me.ExemptionsEditor)
        Me.DetailPanel.Controls.Add(Me.BirthDateEditor)
        Me.DetailPanel.Controls.Add(Me.CodeIdEditor)
        Me.DetailPanel.Controls.Add(Me.WagesEditor)
        Me.DetailPanel.Controls.Add(Me.TaxNumberEditor)
        Me.DetailPanel.Controls.Add(Me.GenderTypeIdEditor)
        Me.DetailPanel.Controls.Add(Me.BottomSeparatorLine)
        Me.DetailPanel.Location = New System.Drawing.Point(0, 0)
        Me.DetailPanel.Name = "DetailPanel"
        Me.DetailPanel.Size = New System.Drawing.Size(0, 0)
        Me.DetailPanel.Text = ""
        '
        'ApplicationDateEditor
        '
        Me.ApplicationDateEditor.AllowDrop = True
        Me.ApplicationDateEditor.BackColor = System.Drawing.SystemColors.Window
        Me.ApplicationDateEditor.BorderColor = System.Drawing.SystemColors.ActiveBorder
        Me.ApplicationDateEditor.Enabled = True
        Me.ApplicationDateEditor.Font = New System.Drawing.Font("", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ApplicationDateEditor.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.ApplicationDateEditor.Label = ""
        Me.ApplicationDateEditor.LabelFont = New System.Drawing.Font("", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ApplicationDateEditor.LabelForeColor = System.Drawing.SystemColors.ControlText
        Me.ApplicationDateEditor.LabelOrientation = Common.LabelOrientation.Top
        Me.ApplicationDateEditor.Location = New System.Drawing.Point(35, 82)
        Me.ApplicationDateEditor.Name = "ApplicationDateEditor"
        Me.ApplicationDateEditor.Size = New System.Drawing.Size(185, 40)
        Me.ApplicationDateEditor.TabIndex = 1
        Me.ApplicationDateEditor.Value = New Date(2007, 3, 22, 21, 30, 45, 796)
        '
        'SectionLabel
        '
        Me.SectionLabel.AutoSize = True
        Me.SectionLabel.Font = New System.Drawing.Font("", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SectionLabel.ForeColor = System.Drawing.Color.DarkBlue
        Me.SectionLabel.Location = New System.Drawing.Point(20, 217)
        Me.SectionLabel.Name = "SectionLabel"
        Me.SectionLabel.Size = New System.Drawing.Size(54, 16)
        Me.SectionLabel.TabIndex = 34
        Me.SectionLabel.Text = ""
        '
        'ExemptionsEditor
        '
        Me.ExemptionsEditor.AllowDrop = True
        Me.ExemptionsEditor.BackColor = System.Drawing.SystemColors.Window
        Me.ExemptionsEditor.BorderColor = System.Drawing.SystemColors.ActiveBorder
        Me.ExemptionsEditor.DecimalPlaces = 0
        Me.ExemptionsEditor.Enabled = True
        Me.ExemptionsEditor.Font = New System.Drawing.Font("", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ExemptionsEditor.Increment = New Decimal(New Integer() {1, 0, 0, 0})
        Me.ExemptionsEditor.Label = ""
        Me.ExemptionsEditor.LabelFont = New System.Drawing.Font("", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ExemptionsEditor.LabelForeColor = System.Drawing.SystemColors.ControlText
        Me.ExemptionsEditor.LabelOrientation = Common.LabelOrientation.Top
        Me.ExemptionsEditor.Location = New System.Drawing.Point(257, 248)
        Me.ExemptionsEditor.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.ExemptionsEditor.Minimum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.ExemptionsEditor.Name = "ExemptionsEditor"
        Me.ExemptionsEditor.Size = New System.Drawing.Size(185, 40)
        Me.ExemptionsEditor.TabIndex = 6
        Me.ExemptionsEditor.ThousandsSeparator = True
        Me.ExemptionsEditor.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'BirthDateEditor
        '
        Me.BirthDateEditor.AllowDrop = True
        Me.BirthDateEditor.BackColor = System.Drawing.SystemColors.Window
        Me.BirthDateEditor.BorderColor = System.Drawing.SystemColors.ActiveBorder
        Me.BirthDateEditor.Enabled = True
        Me.BirthDateEditor.Font = New System.Drawing.Font("", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BirthDateEditor.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.BirthDateEditor.Label = ""
        Me.BirthDateEditor.LabelFont = New System.Drawing.Font("", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BirthDateEditor.LabelForeColor = System.Drawing.SystemColors.ControlText
        Me.BirthDateEditor.LabelOrientation = Common.LabelOrientation.Top
        Me.BirthDateEditor.Location = New System.Drawing.Point(275, 82)
        Me.BirthDateEditor.Name = "BirthDateEditor"
        Me.BirthDateEditor.Size = New System.Drawing.Size(185, 40)
        Me.BirthDateEditor.TabIndex = 2
        Me.BirthDateEditor.Value = New Date(2007, 3, 22, 21, 30, 45, 796)
        '
        'CodeIdEditor
        '
        Me.CodeIdEditor.AllowAddNewItem = False
        Me.CodeIdEditor.AllowDrop = True
        Me.CodeIdEditor.BackColor = System.Drawing.SystemColors.Window
        Me.CodeIdEditor.BorderColor = System.Drawing.SystemColors.ActiveBorder
        Me.CodeIdEditor.Enabled = True
        Me.CodeIdEditor.Font = New System.Drawing.Font("", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CodeIdEditor.Label = ""
        Me.CodeIdEditor.LabelFont = New System.Drawing.Font("", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CodeIdEditor.LabelForeColor = System.Drawing.SystemColors.ControlText
        Me.CodeIdEditor.LabelOrientation = Common.LabelOrientation.Top
        Me.CodeIdEditor.Location = New System.Drawing.Point(35, 154)
        Me.CodeIdEditor.Name = "CodeIdEditor"
        Me.CodeIdEditor.SelectedValue = 0
        Me.CodeIdEditor.Size = New System.Drawing.Size(222, 40)
        Me.CodeIdEditor.TabIndex = 3
        '
        'WagesEditor
        '
        Me.WagesEditor.AllowDrop = True
        Me.WagesEditor.BackColor = System.Drawing.SystemColors.Window
        Me.WagesEditor.BorderColor = System.Drawing.SystemColors.ActiveBorder
        Me.WagesEditor.DecimalPlaces = 2
        Me.WagesEditor.Enabled = True
        Me.WagesEditor.Font = New System.Drawing.Font("", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WagesEditor.Increment = New Decimal(New Integer() {100, 0, 0, 0})
        Me.WagesEditor.Label = ""
        Me.WagesEditor.LabelFont = New System.Drawing.Font("", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WagesEditor.LabelForeColor = System.Drawing.SystemColors.ControlText
        Me.WagesEditor.LabelOrientation = Common.LabelOrientation.Top
        Me.WagesEditor.Location = New System.Drawing.Point(35, 248)
        Me.WagesEditor.Maximum = New Decimal(New Integer() {276447231, 23283, 0, 0})
        Me.WagesEditor.Minimum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.WagesEditor.Name = "WagesEditor"
        Me.WagesEditor.Size = New System.Drawing.Size(185, 40)
        Me.WagesEditor.TabIndex = 5
        Me.WagesEditor.ThousandsSeparator = True
        Me.WagesEditor.Value = New Decimal(New Integer() {10000, 0, 0, 0})
        '
        'TaxNumberEditor
        '
        Me.TaxNumberEditor.BackColor = System.Drawing.SystemColors.Window
        Me.TaxNumberEditor.BorderColor = System.Drawing.SystemColors.ActiveBorder
        Me.TaxNumberEditor.Font = New System.Drawing.Font("", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TaxNumberEditor.Label = ""
        Me.TaxNumberEditor.LabelFont = New System.Drawing.Font("", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TaxNumberEditor.LabelForeColor = System.Drawing.SystemColors.ControlText
        Me.TaxNumberEditor.LabelOrientation = Common.LabelOrientation.Top
        Me.TaxNumberEditor.Location = New System.Drawing.Point(35, 22)
        Me.TaxNumberEditor.Multiline = False
        Me.TaxNumberEditor.Name = "TaxNumberEditor"
        Me.TaxNumberEditor.Size = New System.Drawing.Size(185, 41)
        Me.TaxNumberEditor.TabIndex = 0
        Me.TaxNumberEditor.Text = ""
        '
        'GenderTypeIdEditor
        '
        Me.GenderTypeIdEditor.AllowAddNewItem = False
        Me.GenderTypeIdEditor.AllowDrop = True
        Me.GenderTypeIdEditor.BackColor = System.Drawing.SystemColors.Window
        Me.GenderTypeIdEditor.BorderColor = System.Drawing.SystemColors.ActiveBorder
        Me.GenderTypeIdEditor.Enabled = True
        Me.GenderTypeIdEditor.Font = New System.Drawing.Font("", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GenderTypeIdEditor.Label = ""
        Me.GenderTypeIdEditor.LabelFont = New System.Drawing.Font("", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GenderTypeIdEditor.LabelForeColor = System.Drawing.SystemColors.ControlText
        Me.GenderTypeIdEditor.LabelOrientation = Common.LabelOrientation.Top
        Me.GenderTypeIdEditor.Location = New System.Drawing.Point(275, 154)
        Me.GenderTypeIdEditor.Name = "GenderTypeIdEditor"
        Me.GenderTypeIdEditor.SelectedValue = 0
        Me.GenderTypeIdEditor.Size = New System.Drawing.Size(185, 40)
        Me.GenderTypeIdEditor.TabIndex = 4
        '
        'BottomSeparatorLine
        '
        Me.BottomSeparatorLine.BackColor = System.Drawing.Color.Transparent
        Me.BottomSeparatorLine.SetLineColor(System.Drawing.Color.CornflowerBlue)
        Me.BottomSeparatorLine.Location = New System.Drawing.Point(84, 223)
        Me.BottomSeparatorLine.Name = "BottomSeparatorLine"
        Me.BottomSeparatorLine.Size = New System.Drawing.Size(392, 10)
        Me.BottomSeparatorLine.TabIndex = 33
        '
        'ContactPanel
        '
        Me.ContactPanel.Controls.Add(Me.HomePhoneEditor)
        Me.ContactPanel.Controls.Add(Me.EmailEditor)
        Me.ContactPanel.Controls.Add(Me.CellPhoneEditor)
        Me.ContactPanel.Controls.Add(Me.OfficePhoneEditor)
        Me.ContactPanel.Controls.Add(Me.FaxPhoneEditor)
        Me.ContactPanel.Location = New System.Drawing.Point(0, 0)
        Me.ContactPanel.Name = "ContactPanel"
        Me.ContactPanel.Size = New System.Drawing.Size(0, 0)
        Me.ContactPanel.Text = ""
        '
        'HomePhoneEditor
        '
        Me.HomePhoneEditor.BackColor = System.Drawing.SystemColors.Window
        Me.HomePhoneEditor.BorderColor = System.Drawing.SystemColors.ActiveBorder
        Me.HomePhoneEditor.Font = New System.Drawing.Font("", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HomePhoneEditor.Label = ""
        Me.HomePhoneEditor.LabelFont = New System.Drawing.Font("", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HomePhoneEditor.LabelForeColor = System.Drawing.SystemColors.ControlText
        Me.HomePhoneEditor.LabelOrientation = Common.LabelOrientation.Top
        Me.HomePhoneEditor.Location = New System.Drawing.Point(35, 95)
        Me.HomePhoneEditor.Multiline = False
        Me.HomePhoneEditor.Name = "HomePhoneEditor"
        Me.HomePhoneEditor.Size = New System.Drawing.Size(185, 41)
        Me.HomePhoneEditor.TabIndex = 1
        Me.HomePhoneEditor.Text = ""
        '
        'EmailEditor
        '
        Me.EmailEditor.BackColor = System.Drawing.SystemColors.Window
        Me.EmailEditor.BorderColor = System.Drawing.SystemColors.ActiveBorder
        Me.EmailEditor.Font = New System.Drawing.Font("", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EmailEditor.Label = ""
        Me.EmailEditor.LabelFont = New System.Drawing.Font("", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EmailEditor.LabelForeColor = System.Drawing.SystemColors.ControlText
        Me.EmailEditor.LabelOrientation = Common.LabelOrientation.Top
        Me.EmailEditor.Location = New System.Drawing.Point(35, 279)
        Me.EmailEditor.Multiline = False
        Me.EmailEditor.Name = "EmailEditor"
        Me.EmailEditor.Size = New System.Drawing.Size(294, 41)
        Me.EmailEditor.TabIndex = 4
        '
        'CellPhoneEditor
        '
        Me.CellPhoneEditor.BackColor = System.Drawing.SystemColors.Window
        Me.CellPhoneEditor.BorderColor = System.Drawing.SystemColors.ActiveBorder
        Me.CellPhoneEditor.Font = New System.Drawing.Font("", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CellPhoneEditor.Label = ""
        Me.CellPhoneEditor.LabelFont = New System.Drawing.Font("", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CellPhoneEditor.LabelForeColor = System.Drawing.SystemColors.ControlText
        Me.CellPhoneEditor.LabelOrientation = Common.LabelOrientation.Top
        Me.CellPhoneEditor.Location = New System.Drawing.Point(35, 218)
        Me.CellPhoneEditor.Multiline = False
        Me.CellPhoneEditor.Name = "CellPhoneEditor"
        Me.CellPhoneEditor.Size = New System.Drawing.Size(185, 41)
        Me.CellPhoneEditor.TabIndex = 3
        Me.CellPhoneEditor.Text = ""
        '
        'OfficePhoneEditor
        '
        Me.OfficePhoneEditor.BackColor = System.Drawing.SystemColors.Window
        Me.OfficePhoneEditor.BorderColor = System.Drawing.SystemColors.ActiveBorder
        Me.OfficePhoneEditor.Font = New System.Drawing.Font("", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OfficePhoneEditor.Label = ""
        Me.OfficePhoneEditor.LabelFont = New System.Drawing.Font("", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OfficePhoneEditor.LabelForeColor = System.Drawing.SystemColors.ControlText
        Me.OfficePhoneEditor.LabelOrientation = Common.LabelOrientation.Top
        Me.OfficePhoneEditor.Location = New System.Drawing.Point(35, 36)
        Me.OfficePhoneEditor.Multiline = False
        Me.OfficePhoneEditor.Name = "OfficePhoneEditor"
        Me.OfficePhoneEditor.Size = New System.Drawing.Size(185, 41)
        Me.OfficePhoneEditor.TabIndex = 0
        Me.OfficePhoneEditor.Text = ""
        '
        'FaxPhoneEditor
        '
        Me.FaxPhoneEditor.BackColor = System.Drawing.SystemColors.Window
        Me.FaxPhoneEditor.BorderColor = System.Drawing.SystemColors.ActiveBorder
        Me.FaxPhoneEditor.Font = New System.Drawing.Font("", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FaxPhoneEditor.Label = ""
        Me.FaxPhoneEditor.LabelFont = New System.Drawing.Font("", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FaxPhoneEditor.LabelForeColor = System.Drawing.SystemColors.ControlText
        Me.FaxPhoneEditor.LabelOrientation = Common.LabelOrientation.Top
        Me.FaxPhoneEditor.Location = New System.Drawing.Point(35, 156)
        Me.FaxPhoneEditor.Multiline = False
        Me.FaxPhoneEditor.Name = "FaxPhoneEditor"
        Me.FaxPhoneEditor.Size = New System.Drawing.Size(185, 41)
        Me.FaxPhoneEditor.TabIndex = 2
        Me.FaxPhoneEditor.Text = ""
        '
        'CommentPanel
        '
        Me.CommentPanel.Controls.Add(Me.DegreesEditor)
        Me.CommentPanel.Controls.Add(Me.CommentsEditor)
        Me.CommentPanel.Controls.Add(Me.LanguagesEditor)
        Me.CommentPanel.Controls.Add(Me.ReferenceIdEditor)
        Me.CommentPanel.Controls.Add(Me.VeteranTypeIdEditor)
        Me.CommentPanel.Location = New System.Drawing.Point(0, 0)
        Me.CommentPanel.Name = "CommentPanel"
        Me.CommentPanel.Size = New System.Drawing.Size(0, 0)
        Me.CommentPanel.Text = ""
        '
        'DegreesEditor
        '
        Me.DegreesEditor.BackColor = System.Drawing.SystemColors.Window
        Me.DegreesEditor.BorderColor = System.Drawing.SystemColors.ActiveBorder
        Me.DegreesEditor.Font = New System.Drawing.Font("", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DegreesEditor.Label = ""
        Me.DegreesEditor.LabelFont = New System.Drawing.Font("", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DegreesEditor.LabelForeColor = System.Drawing.SystemColors.ControlText
        Me.DegreesEditor.LabelOrientation = Common.LabelOrientation.Top
        Me.DegreesEditor.Location = New System.Drawing.Point(22, 214)
        Me.DegreesEditor.Multiline = True
        Me.DegreesEditor.Name = "DegreesEditor"
        Me.DegreesEditor.Size = New System.Drawing.Size(359, 85)
        Me.DegreesEditor.TabIndex = 3
        '
        'CommentsEditor
        '
        Me.CommentsEditor.BackColor = System.Drawing.SystemColors.Window
        Me.CommentsEditor.BorderColor = System.Drawing.SystemColors.ActiveBorder
        Me.CommentsEditor.Font = New System.Drawing.Font("", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CommentsEditor.Label = ""
        Me.CommentsEditor.LabelFont = New System.Drawing.Font("", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CommentsEditor.LabelForeColor = System.Drawing.SystemColors.ControlText
        Me.CommentsEditor.LabelOrientation = Common.LabelOrientation.Top
        Me.CommentsEditor.Location = New System.Drawing.Point(22, 320)
        Me.CommentsEditor.Multiline = True
        Me.CommentsEditor.Name = "CommentsEditor"
        Me.CommentsEditor.Size = New System.Drawing.Size(359, 99)
        Me.CommentsEditor.TabIndex = 4
        '
        'LanguagesEditor
        '
        Me.LanguagesEditor.BackColor = System.Drawing.SystemColors.Window
        Me.LanguagesEditor.BorderColor = System.Drawing.SystemColors.ActiveBorder
        Me.LanguagesEditor.Font = New System.Drawing.Font("", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LanguagesEditor.Label = ""
        Me.LanguagesEditor.LabelFont = New System.Drawing.Font("", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LanguagesEditor.LabelForeColor = System.Drawing.SystemColors.ControlText
        Me.LanguagesEditor.LabelOrientation = Common.LabelOrientation.Top
        Me.LanguagesEditor.Location = New System.Drawing.Point(22, 138)
        Me.LanguagesEditor.Multiline = True
        Me.LanguagesEditor.Name = "LanguagesEditor"
        Me.LanguagesEditor.Size = New System.Drawing.Size(359, 57)
        Me.LanguagesEditor.TabIndex = 2
        '
        'ReferenceIdEditor
        '
        Me.ReferenceIdEditor.AllowAddNewItem = False
        Me.ReferenceIdEditor.AllowDrop = True
        Me.ReferenceIdEditor.BackColor = System.Drawing.SystemColors.Window
        Me.ReferenceIdEditor.BorderColor = System.Drawing.SystemColors.ActiveBorder
        Me.ReferenceIdEditor.Enabled = True
        Me.ReferenceIdEditor.Font = New System.Drawing.Font("", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ReferenceIdEditor.Label = ""
        Me.ReferenceIdEditor.LabelFont = New System.Drawing.Font("", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ReferenceIdEditor.LabelForeColor = System.Drawing.SystemColors.ControlText
        Me.ReferenceIdEditor.LabelOrientation = Common.LabelOrientation.Top
        Me.ReferenceIdEditor.Location = New System.Drawing.Point(22, 22)
        Me.ReferenceIdEditor.Name = "ReferenceIdEditor"
        Me.ReferenceIdEditor.SelectedValue = 0
        Me.ReferenceIdEditor.Size = New System.Drawing.Size(359, 40)
        Me.ReferenceIdEditor.TabIndex = 0
        '
        'VeteranTypeIdEditor
        '
        Me.VeteranTypeIdEditor.AllowAddNewItem = False
        Me.VeteranTypeIdEditor.AllowDrop = True
        Me.VeteranTypeIdEditor.BackColor = System.Drawing.SystemColors.Window
        Me.VeteranTypeIdEditor.BorderColor = System.Drawing.SystemColors.ActiveBorder
        Me.VeteranTypeIdEditor.Enabled = True
        Me.VeteranTypeIdEditor.Font = New System.Drawing.Font("", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.VeteranTypeIdEditor.Label = ""
        Me.VeteranTypeIdEditor.LabelFont = New System.Drawing.Font("", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.VeteranTypeIdEditor.LabelForeColor = System.Drawing.SystemColors.ControlText
        Me.VeteranTypeIdEditor.LabelOrientation = Common.LabelOrientation.Top
        Me.VeteranTypeIdEditor.Location = New System.Drawing.Point(22, 77)
        Me.VeteranTypeIdEditor.Name = "VeteranTypeIdEditor"
        Me.VeteranTypeIdEditor.SelectedValue = 0
        Me.VeteranTypeIdEditor.Size = New System.Drawing.Size(359, 40)
        Me.VeteranTypeIdEditor.TabIndex = 1
        '
        'ConvertLink
        '
        Me.ConvertLink.AutoSize = True
        Me.ConvertLink.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.ConvertLink.Location = New System.Drawing.Point(7, 311)
        Me.ConvertLink.Name = "ConvertLink"
        Me.ConvertLink.Size = New System.Drawing.Size(128, 13)
        Me.ConvertLink.TabIndex = 52
        Me.ConvertLink.TabStop = True
        Me.ConvertLink.Text = ""
        '
        'OfferLink
        '
        Me.OfferLink.AutoSize = True
        Me.OfferLink.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.OfferLink.Location = New System.Drawing.Point(6, 284)
        Me.OfferLink.Name = "OfferLink"
        Me.OfferLink.Size = New System.Drawing.Size(101, 13)
        Me.OfferLink.TabIndex = 51
        Me.OfferLink.TabStop = True
        Me.OfferLink.Text = ""
        '
        'HeaderCaption
        '
        Me.HeaderCaption.Dock = System.Windows.Forms.DockStyle.Top
        Me.HeaderCaption.Font = New System.Drawing.Font("", 9.0!, System.Drawing.FontStyle.Bold)
        Me.HeaderCaption.Location = New System.Drawing.Point(3, 3)
        Me.HeaderCaption.Name = "HeaderCaption"
        Me.HeaderCaption.Size = New System.Drawing.Size(674, 20)
        Me.HeaderCaption.TabIndex = 35
        Me.HeaderCaption.Tag = ""
        Me.HeaderCaption.SetCaption("")
        '
        'ApplicantDetailView
        '
        Me.Controls.Add(Me.ConvertLink)
        Me.Controls.Add(Me.OfferLink)
        Me.Controls.Add(Me.NavigationPanel)
        Me.Controls.Add(Me.MainPanelManager)
        Me.Controls.Add(Me.HeaderCaption)
        Me.Font = New System.Drawing.Font("", 8.25!)
        Me.Name = "ApplicantDetailView"
        Me.Padding = New System.Windows.Forms.Padding(3)
        Me.Size = New System.Drawing.Size(680, 500)
        Me.MainPanelManager.ResumeLayout(False)
        Me.GeneralPanel.ResumeLayout(False)
        Me.GeneralPanel.PerformLayout()
        Me.ApplicationPanel.ResumeLayout(False)
        Me.DetailPanel.ResumeLayout(False)
        Me.DetailPanel.PerformLayout()
        Me.ContactPanel.ResumeLayout(False)
        Me.CommentPanel.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents NavigationPanel As DevComponents.DotNetBar.ItemPanel
    Friend WithEvents MainPanelManager As Common.PanelManager
    Friend WithEvents GeneralPanel As Common.ManagedPanel
    Friend WithEvents ApplicationPanel As Common.ManagedPanel
    Friend WithEvents ApplicationListPane1 As ApplicationListPane
    Friend WithEvents ApplicationNavItem As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents GeneralNavItem As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents FocusProvider As Common.XPFocusProvider
    Friend WithEvents Address1Editor As Framework.Gui.Editors.ApplicantAddress1
    Friend WithEvents Address2Editor As Framework.Gui.Editors.ApplicantAddress2
    Friend WithEvents Address3Editor As Framework.Gui.Editors.ApplicantAddress3
    Friend WithEvents ApplicationDateEditor As Framework.Gui.Editors.ApplicantApplicationDate
    Friend WithEvents BirthDateEditor As Framework.Gui.Editors.ApplicantBirthDate
    Friend WithEvents CellPhoneEditor As Framework.Gui.Editors.ApplicantCellPhone
    Friend WithEvents CityEditor As Framework.Gui.Editors.ApplicantCity
    Friend WithEvents CodeIdEditor As Framework.Gui.Editors.ApplicantCodeID
    Friend WithEvents CommentsEditor As Framework.Gui.Editors.ApplicantComments
    Friend WithEvents DegreesEditor As Framework.Gui.Editors.ApplicantDegrees
    Friend WithEvents DistrictIdEditor As Framework.Gui.Editors.ApplicantDistrictID
    Friend WithEvents EmailEditor As Framework.Gui.Editors.ApplicantEmail
    Friend WithEvents ExemptionsEditor As Framework.Gui.Editors.ApplicantExemptions
    Friend WithEvents FaxPhoneEditor As Framework.Gui.Editors.ApplicantFaxPhone
    Friend WithEvents FirstNameEditor As Framework.Gui.Editors.ApplicantFirstName
    Friend WithEvents GenderTypeIdEditor As Framework.Gui.Editors.ApplicantGenderTypeID
    Friend WithEvents HomePhoneEditor As Framework.Gui.Editors.ApplicantHomePhone
    Friend WithEvents IsMobileEditor As Framework.Gui.Editors.ApplicantIsMobile
    Friend WithEvents VeteranTypeIdEditor As Framework.Gui.Editors.ApplicantVeteranTypeID
    Friend WithEvents LanguagesEditor As Framework.Gui.Editors.ApplicantLanguages
    Friend WithEvents LastNameEditor As Framework.Gui.Editors.ApplicantLastName
    Friend WithEvents MiddleNameEditor As Framework.Gui.Editors.ApplicantMiddleName
    Friend WithEvents OfficePhoneEditor As Framework.Gui.Editors.ApplicantOfficePhone
    Friend WithEvents ReferenceIdEditor As Framework.Gui.Editors.ApplicantReferenceID
    Friend WithEvents TaxNumberEditor As Framework.Gui.Editors.ApplicantTaxNumber
    Friend WithEvents WagesEditor As Framework.Gui.Editors.ApplicantWages
    Friend WithEvents ZipEditor As Framework.Gui.Editors.ApplicantZip
    Private components As System.ComponentModel.IContainer
    Friend WithEvents DetailNavItem As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ContactNavItem As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents CommentNavItem As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents DetailPanel As Common.ManagedPanel
    Friend WithEvents ContactPanel As Common.ManagedPanel
    Friend WithEvents CommentPanel As Common.ManagedPanel
    Friend WithEvents TopSeparatorLine As SeparatorLine
    Friend WithEvents DistrictLabel As System.Windows.Forms.Label
    Friend WithEvents SectionLabel As System.Windows.Forms.Label
    Friend WithEvents BottomSeparatorLine As SeparatorLine
    Friend WithEvents HeaderCaption As CaptionControl
    Friend WithEvents HelpToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents ConvertLink As System.Windows.Forms.LinkLabel
    Friend WithEvents OfferLink As System.Windows.Forms.LinkLabel
End Class
