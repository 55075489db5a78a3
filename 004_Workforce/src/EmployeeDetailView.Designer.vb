#Region " Imports "

Imports Common

#End Region

<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend NotInheritable Class EmployeeDetailView : Inherits Framework.Gui.EmployeeBaseView

#Region " Designer Methods "
    Friend WithEvents _navigation As DevComponents.DotNetBar.ItemPanel
    Friend WithEvents _panelManager As Common.PanelManager
    Friend WithEvents _generalPanel As Common.ManagedPanel
    Friend WithEvents _accrualPanel As Common.ManagedPanel
    Friend WithEvents _accrualList As AccrualListPane
    Friend WithEvents _accrualNav As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents _annualPanel As Common.ManagedPanel
    Friend WithEvents _annualList As AnnualListPane
    Friend WithEvents _successionList As SuccessionListPane
    Friend WithEvents _annualNav As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents _documentPanel As Common.ManagedPanel
    Friend WithEvents _documentList As DocumentListPane
    Friend WithEvents _documentNav As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents _grantPanel As Common.ManagedPanel
    Friend WithEvents _grantList As GrantListPane
    Friend WithEvents _grantNav As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents _photoPanel As Common.ManagedPanel
    Friend WithEvents _photoList As PhotoListPane
    Friend WithEvents _photoNav As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents _reviewPanel As Common.ManagedPanel
    Friend WithEvents _reviewList As ReviewListPane
    Friend WithEvents _reviewNav As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents _targetPanel As Common.ManagedPanel
    Friend WithEvents _targetList As TargetListPane
    Friend WithEvents _targetNav As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents _generalNav As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents _focusProvider As Common.XPFocusProvider
    Friend WithEvents _address1Editor As Framework.Gui.Editors.EmployeeAddress1
    Friend WithEvents _address2Editor As Framework.Gui.Editors.EmployeeAddress2
    Friend WithEvents _address3Editor As Framework.Gui.Editors.EmployeeAddress3
    Friend WithEvents _birthDateEditor As Framework.Gui.Editors.EmployeeBirthDate
    Friend WithEvents _bonusPercentEditor As Framework.Gui.Editors.EmployeeBonusPercent
    Friend WithEvents _cellPhoneEditor As Framework.Gui.Editors.EmployeeCellPhone
    Friend WithEvents _cityIdEditor As Framework.Gui.Editors.EmployeeCityID
    Friend WithEvents _codeIdEditor As Framework.Gui.Editors.EmployeeCodeID
    Friend WithEvents _commentsEditor As Framework.Gui.Editors.EmployeeComments
    Friend WithEvents _degreesEditor As Framework.Gui.Editors.EmployeeDegrees
    Friend WithEvents _departmentIdEditor As Framework.Gui.Editors.EmployeeDepartmentID
    Friend WithEvents _districtIdEditor As Framework.Gui.Editors.EmployeeDistrictID
    Friend WithEvents _email1Editor As Framework.Gui.Editors.EmployeeEmail1
    Friend WithEvents _email2Editor As Framework.Gui.Editors.EmployeeEmail2
    Friend WithEvents _exemptionsEditor As Framework.Gui.Editors.EmployeeExemptions
    Friend WithEvents _faxPhoneEditor As Framework.Gui.Editors.EmployeeFaxPhone
    Friend WithEvents _firstNameEditor As Framework.Gui.Editors.EmployeeFirstName
    Friend WithEvents _genderTypeEditor As Framework.Gui.Editors.EmployeeGenderTypeID
    Friend WithEvents _hireDateEditor As Framework.Gui.Editors.EmployeeHireDate
    Friend WithEvents _homePhoneEditor As Framework.Gui.Editors.EmployeeHomePhone
    Friend WithEvents _isHourlyEditor As Framework.Gui.Editors.EmployeeIsHourly
    Friend WithEvents _mobilityTypeEditor As Framework.Gui.Editors.EmployeeMobilityTypeID
    Friend WithEvents _isRehirableEditor As Framework.Gui.Editors.EmployeeIsRehirable
    Friend WithEvents _laborerEditor As Framework.Gui.Editors.EmployeeLaborerID
    Friend WithEvents _languagesEditor As Framework.Gui.Editors.EmployeeLanguages
    Friend WithEvents _lastNameEditor As Framework.Gui.Editors.EmployeeLastName
    Friend WithEvents _locationEditor As Framework.Gui.Editors.EmployeeLocationID
    Friend WithEvents _middleNameEditor As Framework.Gui.Editors.EmployeeMiddleName
    Friend WithEvents _numberEditor As Framework.Gui.Editors.EmployeeNumber
    Friend WithEvents _officePhoneEditor As Framework.Gui.Editors.EmployeeOfficePhone
    Friend WithEvents _planEditor As Framework.Gui.Editors.EmployeePlanID
    Friend WithEvents _positionDateEditor As Framework.Gui.Editors.EmployeePositionDate
    Friend WithEvents _positionEditor As Framework.Gui.Editors.EmployeePositionID
    Friend WithEvents _referenceEditor As Framework.Gui.Editors.EmployeeReferenceID
    Friend WithEvents _reviewDateEditor As Framework.Gui.Editors.EmployeeReviewDate
    Friend WithEvents _salaryEditor As Framework.Gui.Editors.EmployeeSalary
    Friend WithEvents _separationDateEditor As Framework.Gui.Editors.EmployeeSeparationDate
    Friend WithEvents _taxNumberEditor As Framework.Gui.Editors.EmployeeTaxNumber
    Friend WithEvents _statusEditor As Framework.Gui.Editors.EmployeeStatusID
    Friend WithEvents _supervisorEditor As Framework.Gui.Editors.EmployeeSupervisorEmployeeID
    Friend WithEvents _veteranTypeEditor As Framework.Gui.Editors.EmployeeVeteranTypeID
    Friend WithEvents _w4StatusEditor As Framework.Gui.Editors.EmployeeW4StatusID
    Friend WithEvents _zipCodeEditor As Framework.Gui.Editors.EmployeeZipCode
    Private _components As System.ComponentModel.IContainer
    Friend WithEvents _detailNav As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents _contactNav As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents _commentNav As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents _detailPanel As Common.ManagedPanel
    Friend WithEvents _contactPanel As Common.ManagedPanel
    Friend WithEvents _commentPanel As Common.ManagedPanel
    Friend WithEvents _label1 As System.Windows.Forms.Label
    Friend WithEvents _xpLine1 As SeparatorLine
    Friend WithEvents _positionNav As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents _positionPanel As Common.ManagedPanel
    Friend WithEvents _label2 As System.Windows.Forms.Label
    Friend WithEvents _xpLine2 As SeparatorLine
    Friend WithEvents _label3 As System.Windows.Forms.Label
    Friend WithEvents _xpLine3 As SeparatorLine
    Friend WithEvents _successionPanel As Common.ManagedPanel
    Friend WithEvents _xpCaption1 As CaptionControl
    Friend WithEvents _toolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents _agreementLink As System.Windows.Forms.LinkLabel
    Friend WithEvents _separationLink As System.Windows.Forms.LinkLabel
#End Region

    Public Sub New()
        InitializeComponent()
        AddHandler Me.Load, AddressOf HandleFormLoad
    End Sub

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me._components = New System.ComponentModel.Container()
        Me._navigation = New DevComponents.DotNetBar.ItemPanel()
        Me._generalNav = New DevComponents.DotNetBar.ButtonItem()
        Me._contactNav = New DevComponents.DotNetBar.ButtonItem()
        Me._positionNav = New DevComponents.DotNetBar.ButtonItem()
        Me._detailNav = New DevComponents.DotNetBar.ButtonItem()
        Me._commentNav = New DevComponents.DotNetBar.ButtonItem()
        Me._accrualNav = New DevComponents.DotNetBar.ButtonItem()
        Me._annualNav = New DevComponents.DotNetBar.ButtonItem()
        Me._documentNav = New DevComponents.DotNetBar.ButtonItem()
        Me._grantNav = New DevComponents.DotNetBar.ButtonItem()
        Me._photoNav = New DevComponents.DotNetBar.ButtonItem()
        Me._reviewNav = New DevComponents.DotNetBar.ButtonItem()
        Me._targetNav = New DevComponents.DotNetBar.ButtonItem()
        Me._panelManager = New Common.PanelManager()
        Me._generalPanel = New Common.ManagedPanel()
        Me._contactPanel = New Common.ManagedPanel()
        Me._positionPanel = New Common.ManagedPanel()
        Me._detailPanel = New Common.ManagedPanel()
        Me._commentPanel = New Common.ManagedPanel()
        Me._accrualPanel = New Common.ManagedPanel()
        Me._annualPanel = New Common.ManagedPanel()
        Me._documentPanel = New Common.ManagedPanel()
        Me._grantPanel = New Common.ManagedPanel()
        Me._photoPanel = New Common.ManagedPanel()
        Me._reviewPanel = New Common.ManagedPanel()
        Me._targetPanel = New Common.ManagedPanel()
        Me._successionPanel = New Common.ManagedPanel()
        Me._firstNameEditor = New Framework.Gui.Editors.EmployeeFirstName()
        Me._middleNameEditor = New Framework.Gui.Editors.EmployeeMiddleName()
        Me._lastNameEditor = New Framework.Gui.Editors.EmployeeLastName()
        Me._numberEditor = New Framework.Gui.Editors.EmployeeNumber()
        Me._label1 = New System.Windows.Forms.Label()
        Me._xpLine1 = New SeparatorLine()
        Me._address1Editor = New Framework.Gui.Editors.EmployeeAddress1()
        Me._address2Editor = New Framework.Gui.Editors.EmployeeAddress2()
        Me._address3Editor = New Framework.Gui.Editors.EmployeeAddress3()
        Me._cityIdEditor = New Framework.Gui.Editors.EmployeeCityID()
        Me._districtIdEditor = New Framework.Gui.Editors.EmployeeDistrictID()
        Me._zipCodeEditor = New Framework.Gui.Editors.EmployeeZipCode()
        Me._homePhoneEditor = New Framework.Gui.Editors.EmployeeHomePhone()
        Me._officePhoneEditor = New Framework.Gui.Editors.EmployeeOfficePhone()
        Me._cellPhoneEditor = New Framework.Gui.Editors.EmployeeCellPhone()
        Me._faxPhoneEditor = New Framework.Gui.Editors.EmployeeFaxPhone()
        Me._email1Editor = New Framework.Gui.Editors.EmployeeEmail1()
        Me._email2Editor = New Framework.Gui.Editors.EmployeeEmail2()
        Me._positionEditor = New Framework.Gui.Editors.EmployeePositionID()
        Me._departmentIdEditor = New Framework.Gui.Editors.EmployeeDepartmentID()
        Me._locationEditor = New Framework.Gui.Editors.EmployeeLocationID()
        Me._supervisorEditor = New Framework.Gui.Editors.EmployeeSupervisorEmployeeID()
        Me._hireDateEditor = New Framework.Gui.Editors.EmployeeHireDate()
        Me._positionDateEditor = New Framework.Gui.Editors.EmployeePositionDate()
        Me._reviewDateEditor = New Framework.Gui.Editors.EmployeeReviewDate()
        Me._planEditor = New Framework.Gui.Editors.EmployeePlanID()
        Me._label2 = New System.Windows.Forms.Label()
        Me._xpLine2 = New SeparatorLine()
        Me._salaryEditor = New Framework.Gui.Editors.EmployeeSalary()
        Me._bonusPercentEditor = New Framework.Gui.Editors.EmployeeBonusPercent()
        Me._isHourlyEditor = New Framework.Gui.Editors.EmployeeIsHourly()
        Me._birthDateEditor = New Framework.Gui.Editors.EmployeeBirthDate()
        Me._genderTypeEditor = New Framework.Gui.Editors.EmployeeGenderTypeID()
        Me._taxNumberEditor = New Framework.Gui.Editors.EmployeeTaxNumber()
        Me._codeIdEditor = New Framework.Gui.Editors.EmployeeCodeID()
        Me._exemptionsEditor = New Framework.Gui.Editors.EmployeeExemptions()
        Me._w4StatusEditor = New Framework.Gui.Editors.EmployeeW4StatusID()
        Me._veteranTypeEditor = New Framework.Gui.Editors.EmployeeVeteranTypeID()
        Me._mobilityTypeEditor = New Framework.Gui.Editors.EmployeeMobilityTypeID()
        Me._label3 = New System.Windows.Forms.Label()
        Me._xpLine3 = New SeparatorLine()
        Me._statusEditor = New Framework.Gui.Editors.EmployeeStatusID()
        Me._laborerEditor = New Framework.Gui.Editors.EmployeeLaborerID()
        Me._separationDateEditor = New Framework.Gui.Editors.EmployeeSeparationDate()
        Me._isRehirableEditor = New Framework.Gui.Editors.EmployeeIsRehirable()
        Me._referenceEditor = New Framework.Gui.Editors.EmployeeReferenceID()
        Me._languagesEditor = New Framework.Gui.Editors.EmployeeLanguages()
        Me._degreesEditor = New Framework.Gui.Editors.EmployeeDegrees()
        Me._commentsEditor = New Framework.Gui.Editors.EmployeeComments()
        Me._accrualList = New AccrualListPane()
        Me._annualList = New AnnualListPane()
        Me._documentList = New DocumentListPane()
        Me._grantList = New GrantListPane()
        Me._photoList = New PhotoListPane()
        Me._reviewList = New ReviewListPane()
        Me._targetList = New TargetListPane()
        Me._successionList = New SuccessionListPane()
        Me._focusProvider = New Common.XPFocusProvider(Me._components)
        Me._toolTip1 = New System.Windows.Forms.ToolTip(Me._components)
        Me._agreementLink = New System.Windows.Forms.LinkLabel()
        Me._separationLink = New System.Windows.Forms.LinkLabel()
        Me._xpCaption1 = New CaptionControl()
        Me._panelManager.SuspendLayout()
        Me._generalPanel.SuspendLayout()
        Me._contactPanel.SuspendLayout()
        Me._positionPanel.SuspendLayout()
        Me._detailPanel.SuspendLayout()
        Me._commentPanel.SuspendLayout()
        Me._accrualPanel.SuspendLayout()
        Me._annualPanel.SuspendLayout()
        Me._documentPanel.SuspendLayout()
        Me._grantPanel.SuspendLayout()
        Me._photoPanel.SuspendLayout()
        Me._reviewPanel.SuspendLayout()
        Me._targetPanel.SuspendLayout()
        Me._successionPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        '_navigation
        '
        Me._navigation.BackgroundStyle.BackColor = System.Drawing.Color.White
        Me._navigation.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me._navigation.BackgroundStyle.BorderBottomWidth = 1
        Me._navigation.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me._navigation.BackgroundStyle.BorderLeftWidth = 1
        Me._navigation.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me._navigation.BackgroundStyle.BorderRightWidth = 1
        Me._navigation.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me._navigation.BackgroundStyle.BorderTopWidth = 1
        Me._navigation.BackgroundStyle.BorderColor = System.Drawing.Color.CornflowerBlue
        Me._navigation.BackgroundStyle.PaddingBottom = 1
        Me._navigation.BackgroundStyle.PaddingLeft = 1
        Me._navigation.BackgroundStyle.PaddingRight = 1
        Me._navigation.BackgroundStyle.PaddingTop = 1
        Me._navigation.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me._generalNav, Me._contactNav, Me._positionNav, Me._detailNav, Me._commentNav, Me._accrualNav, Me._annualNav, Me._documentNav, Me._grantNav, Me._photoNav, Me._reviewNav, Me._targetNav})
        Me._navigation.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me._navigation.Location = New System.Drawing.Point(6, 29)
        Me._navigation.Name = "_navigation"
        Me._navigation.Size = New System.Drawing.Size(150, 330)
        Me._navigation.TabIndex = 0
        '
        '_generalNav
        '
        Me._generalNav.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me._generalNav.Checked = True
        Me._generalNav.Image = Resources2.GetBitmap39()
        Me._generalNav.ImagePaddingHorizontal = 8
        Me._generalNav.Name = "_generalNav"
        Me._generalNav.Text = "General"
        '
        '_contactNav
        '
        Me._contactNav.BeginGroup = True
        Me._contactNav.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me._contactNav.Image = Resources2.GetBitmap36()
        Me._contactNav.ImagePaddingHorizontal = 8
        Me._contactNav.Name = "_contactNav"
        Me._contactNav.Text = "Contact"
        '
        '_positionNav
        '
        Me._positionNav.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me._positionNav.Image = Resources2.GetBitmap36()
        Me._positionNav.ImagePaddingHorizontal = 8
        Me._positionNav.Name = "_positionNav"
        Me._positionNav.Text = "Position"
        '
        '_detailNav
        '
        Me._detailNav.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me._detailNav.Image = Resources2.GetBitmap36()
        Me._detailNav.ImagePaddingHorizontal = 8
        Me._detailNav.Name = "_detailNav"
        Me._detailNav.Text = "Details"
        '
        '_commentNav
        '
        Me._commentNav.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me._commentNav.Image = Resources2.GetBitmap36()
        Me._commentNav.ImagePaddingHorizontal = 8
        Me._commentNav.Name = "_commentNav"
        Me._commentNav.Text = "Comments"
        '
        '_accrualNav
        '
        Me._accrualNav.BeginGroup = True
        Me._accrualNav.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me._accrualNav.Image = Resources2.GetBitmap82()
        Me._accrualNav.ImagePaddingHorizontal = 8
        Me._accrualNav.Name = "_accrualNav"
        Me._accrualNav.Text = "Accruals"
        '
        '_annualNav
        '
        Me._annualNav.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me._annualNav.Image = Resources2.GetBitmap82()
        Me._annualNav.ImagePaddingHorizontal = 8
        Me._annualNav.Name = "_annualNav"
        Me._annualNav.Text = "Annual Leave"
        '
        '_documentNav
        '
        Me._documentNav.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me._documentNav.Image = Resources2.GetBitmap82()
        Me._documentNav.ImagePaddingHorizontal = 8
        Me._documentNav.Name = "_documentNav"
        Me._documentNav.Text = "Documents"
        '
        '_grantNav
        '
        Me._grantNav.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me._grantNav.Image = Resources2.GetBitmap82()
        Me._grantNav.ImagePaddingHorizontal = 8
        Me._grantNav.Name = "_grantNav"
        Me._grantNav.Text = "Grants"
        '
        '_photoNav
        '
        Me._photoNav.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me._photoNav.Image = Resources2.GetBitmap82()
        Me._photoNav.ImagePaddingHorizontal = 8
        Me._photoNav.Name = "_photoNav"
        Me._photoNav.Text = "Photos"
        '
        '_reviewNav
        '
        Me._reviewNav.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me._reviewNav.Image = Resources2.GetBitmap82()
        Me._reviewNav.ImagePaddingHorizontal = 8
        Me._reviewNav.Name = "_reviewNav"
        Me._reviewNav.Text = "Reviews"
        '
        '_targetNav
        '
        Me._targetNav.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me._targetNav.Image = Resources2.GetBitmap82()
        Me._targetNav.ImagePaddingHorizontal = 8
        Me._targetNav.Name = "_targetNav"
        Me._targetNav.Text = "Targets"
        '
        '_panelManager
        '
        Me._panelManager.BackColor = System.Drawing.Color.White
        Me._panelManager.Controls.Add(Me._generalPanel)
        Me._panelManager.Controls.Add(Me._contactPanel)
        Me._panelManager.Controls.Add(Me._positionPanel)
        Me._panelManager.Controls.Add(Me._detailPanel)
        Me._panelManager.Controls.Add(Me._commentPanel)
        Me._panelManager.Controls.Add(Me._accrualPanel)
        Me._panelManager.Controls.Add(Me._annualPanel)
        Me._panelManager.Controls.Add(Me._documentPanel)
        Me._panelManager.Controls.Add(Me._grantPanel)
        Me._panelManager.Controls.Add(Me._photoPanel)
        Me._panelManager.Controls.Add(Me._reviewPanel)
        Me._panelManager.Controls.Add(Me._targetPanel)
        Me._panelManager.Controls.Add(Me._successionPanel)
        Me._panelManager.Dock = System.Windows.Forms.DockStyle.Right
        Me._panelManager.Location = New System.Drawing.Point(167, 23)
        Me._panelManager.Name = "_panelManager"
        Me._panelManager.SelectedIndex = 0
        Me._panelManager.SelectedPanel = Me._generalPanel
        Me._panelManager.Size = New System.Drawing.Size(510, 474)
        Me._panelManager.TabIndex = 1
        '
        '_generalPanel
        '
        Me._generalPanel.Controls.Add(Me._firstNameEditor)
        Me._generalPanel.Controls.Add(Me._middleNameEditor)
        Me._generalPanel.Controls.Add(Me._lastNameEditor)
        Me._generalPanel.Controls.Add(Me._numberEditor)
        Me._generalPanel.Controls.Add(Me._label1)
        Me._generalPanel.Controls.Add(Me._xpLine1)
        Me._generalPanel.Controls.Add(Me._address1Editor)
        Me._generalPanel.Controls.Add(Me._address2Editor)
        Me._generalPanel.Controls.Add(Me._address3Editor)
        Me._generalPanel.Controls.Add(Me._cityIdEditor)
        Me._generalPanel.Controls.Add(Me._districtIdEditor)
        Me._generalPanel.Controls.Add(Me._zipCodeEditor)
        Me._generalPanel.Location = New System.Drawing.Point(0, 0)
        Me._generalPanel.Name = "_generalPanel"
        Me._generalPanel.Size = New System.Drawing.Size(510, 474)
        '
        '_firstNameEditor
        '
        Me._firstNameEditor.LabelOrientation = Common.LabelOrientation.Top
        Me._firstNameEditor.Location = New System.Drawing.Point(32, 17)
        Me._firstNameEditor.Multiline = False
        Me._firstNameEditor.Name = "_firstNameEditor"
        Me._firstNameEditor.Size = New System.Drawing.Size(205, 41)
        Me._firstNameEditor.TabIndex = 0
        '
        '_middleNameEditor
        '
        Me._middleNameEditor.LabelOrientation = Common.LabelOrientation.Top
        Me._middleNameEditor.Location = New System.Drawing.Point(257, 17)
        Me._middleNameEditor.Multiline = False
        Me._middleNameEditor.Name = "_middleNameEditor"
        Me._middleNameEditor.Size = New System.Drawing.Size(205, 41)
        Me._middleNameEditor.TabIndex = 1
        '
        '_lastNameEditor
        '
        Me._lastNameEditor.LabelOrientation = Common.LabelOrientation.Top
        Me._lastNameEditor.Location = New System.Drawing.Point(32, 64)
        Me._lastNameEditor.Multiline = False
        Me._lastNameEditor.Name = "_lastNameEditor"
        Me._lastNameEditor.Size = New System.Drawing.Size(205, 41)
        Me._lastNameEditor.TabIndex = 2
        '
        '_numberEditor
        '
        Me._numberEditor.LabelOrientation = Common.LabelOrientation.Top
        Me._numberEditor.Location = New System.Drawing.Point(257, 64)
        Me._numberEditor.Multiline = False
        Me._numberEditor.Name = "_numberEditor"
        Me._numberEditor.Size = New System.Drawing.Size(205, 41)
        Me._numberEditor.TabIndex = 3
        '
        '_label1
        '
        Me._label1.AutoSize = True
        Me._label1.Font = New System.Drawing.Font(Me.Font.FontFamily, 9.75!, System.Drawing.FontStyle.Bold)
        Me._label1.ForeColor = System.Drawing.Color.DarkBlue
        Me._label1.Location = New System.Drawing.Point(22, 115)
        Me._label1.Name = "_label1"
        Me._label1.TabIndex = 54
        Me._label1.Text = "Address"
        '
        '_xpLine1
        '
        Me._xpLine1.BackColor = System.Drawing.Color.Transparent
        Me._xpLine1.SetLineColor(System.Drawing.Color.CornflowerBlue)
        Me._xpLine1.Location = New System.Drawing.Point(95, 121)
        Me._xpLine1.Name = "_xpLine1"
        Me._xpLine1.Size = New System.Drawing.Size(383, 10)
        Me._xpLine1.TabIndex = 55
        '
        '_address1Editor
        '
        Me._address1Editor.LabelOrientation = Common.LabelOrientation.Top
        Me._address1Editor.Location = New System.Drawing.Point(32, 141)
        Me._address1Editor.Multiline = False
        Me._address1Editor.Name = "_address1Editor"
        Me._address1Editor.Size = New System.Drawing.Size(205, 41)
        Me._address1Editor.TabIndex = 4
        '
        '_address2Editor
        '
        Me._address2Editor.LabelOrientation = Common.LabelOrientation.Top
        Me._address2Editor.Location = New System.Drawing.Point(257, 141)
        Me._address2Editor.Multiline = False
        Me._address2Editor.Name = "_address2Editor"
        Me._address2Editor.Size = New System.Drawing.Size(205, 41)
        Me._address2Editor.TabIndex = 5
        '
        '_address3Editor
        '
        Me._address3Editor.LabelOrientation = Common.LabelOrientation.Top
        Me._address3Editor.Location = New System.Drawing.Point(32, 188)
        Me._address3Editor.Multiline = False
        Me._address3Editor.Name = "_address3Editor"
        Me._address3Editor.Size = New System.Drawing.Size(205, 41)
        Me._address3Editor.TabIndex = 6
        '
        '_cityIdEditor
        '
        Me._cityIdEditor.LabelOrientation = Common.LabelOrientation.Top
        Me._cityIdEditor.Location = New System.Drawing.Point(257, 188)
        Me._cityIdEditor.AllowAddNewItem = True
        Me._cityIdEditor.Name = "_cityIdEditor"
        Me._cityIdEditor.Size = New System.Drawing.Size(205, 40)
        Me._cityIdEditor.TabIndex = 7
        '
        '_districtIdEditor
        '
        Me._districtIdEditor.LabelOrientation = Common.LabelOrientation.Top
        Me._districtIdEditor.Location = New System.Drawing.Point(32, 235)
        Me._districtIdEditor.AllowAddNewItem = True
        Me._districtIdEditor.Name = "_districtIdEditor"
        Me._districtIdEditor.Size = New System.Drawing.Size(205, 40)
        Me._districtIdEditor.TabIndex = 8
        '
        '_zipCodeEditor
        '
        Me._zipCodeEditor.LabelOrientation = Common.LabelOrientation.Top
        Me._zipCodeEditor.Location = New System.Drawing.Point(257, 235)
        Me._zipCodeEditor.Multiline = False
        Me._zipCodeEditor.Name = "_zipCodeEditor"
        Me._zipCodeEditor.Size = New System.Drawing.Size(205, 41)
        Me._zipCodeEditor.TabIndex = 9
        '
        '_contactPanel
        '
        Me._contactPanel.Controls.Add(Me._homePhoneEditor)
        Me._contactPanel.Controls.Add(Me._officePhoneEditor)
        Me._contactPanel.Controls.Add(Me._cellPhoneEditor)
        Me._contactPanel.Controls.Add(Me._faxPhoneEditor)
        Me._contactPanel.Controls.Add(Me._email1Editor)
        Me._contactPanel.Controls.Add(Me._email2Editor)
        Me._contactPanel.Location = New System.Drawing.Point(0, 0)
        Me._contactPanel.Name = "_contactPanel"
        Me._contactPanel.Size = New System.Drawing.Size(510, 474)
        '
        '_homePhoneEditor
        '
        Me._homePhoneEditor.LabelOrientation = Common.LabelOrientation.Top
        Me._homePhoneEditor.Location = New System.Drawing.Point(32, 17)
        Me._homePhoneEditor.Multiline = False
        Me._homePhoneEditor.Name = "_homePhoneEditor"
        Me._homePhoneEditor.Size = New System.Drawing.Size(205, 41)
        Me._homePhoneEditor.TabIndex = 0
        '
        '_officePhoneEditor
        '
        Me._officePhoneEditor.LabelOrientation = Common.LabelOrientation.Top
        Me._officePhoneEditor.Location = New System.Drawing.Point(257, 17)
        Me._officePhoneEditor.Multiline = False
        Me._officePhoneEditor.Name = "_officePhoneEditor"
        Me._officePhoneEditor.Size = New System.Drawing.Size(205, 41)
        Me._officePhoneEditor.TabIndex = 1
        '
        '_cellPhoneEditor
        '
        Me._cellPhoneEditor.LabelOrientation = Common.LabelOrientation.Top
        Me._cellPhoneEditor.Location = New System.Drawing.Point(32, 64)
        Me._cellPhoneEditor.Multiline = False
        Me._cellPhoneEditor.Name = "_cellPhoneEditor"
        Me._cellPhoneEditor.Size = New System.Drawing.Size(205, 41)
        Me._cellPhoneEditor.TabIndex = 2
        '
        '_faxPhoneEditor
        '
        Me._faxPhoneEditor.LabelOrientation = Common.LabelOrientation.Top
        Me._faxPhoneEditor.Location = New System.Drawing.Point(257, 64)
        Me._faxPhoneEditor.Multiline = False
        Me._faxPhoneEditor.Name = "_faxPhoneEditor"
        Me._faxPhoneEditor.Size = New System.Drawing.Size(205, 41)
        Me._faxPhoneEditor.TabIndex = 3
        '
        '_email1Editor
        '
        Me._email1Editor.LabelOrientation = Common.LabelOrientation.Top
        Me._email1Editor.Location = New System.Drawing.Point(32, 111)
        Me._email1Editor.Multiline = False
        Me._email1Editor.Name = "_email1Editor"
        Me._email1Editor.Size = New System.Drawing.Size(205, 41)
        Me._email1Editor.TabIndex = 4
        '
        '_email2Editor
        '
        Me._email2Editor.LabelOrientation = Common.LabelOrientation.Top
        Me._email2Editor.Location = New System.Drawing.Point(257, 111)
        Me._email2Editor.Multiline = False
        Me._email2Editor.Name = "_email2Editor"
        Me._email2Editor.Size = New System.Drawing.Size(205, 41)
        Me._email2Editor.TabIndex = 5
        '
        '_positionPanel
        '
        Me._positionPanel.Controls.Add(Me._positionEditor)
        Me._positionPanel.Controls.Add(Me._departmentIdEditor)
        Me._positionPanel.Controls.Add(Me._locationEditor)
        Me._positionPanel.Controls.Add(Me._supervisorEditor)
        Me._positionPanel.Controls.Add(Me._hireDateEditor)
        Me._positionPanel.Controls.Add(Me._positionDateEditor)
        Me._positionPanel.Controls.Add(Me._reviewDateEditor)
        Me._positionPanel.Controls.Add(Me._planEditor)
        Me._positionPanel.Controls.Add(Me._label2)
        Me._positionPanel.Controls.Add(Me._xpLine2)
        Me._positionPanel.Controls.Add(Me._salaryEditor)
        Me._positionPanel.Controls.Add(Me._bonusPercentEditor)
        Me._positionPanel.Controls.Add(Me._isHourlyEditor)
        Me._positionPanel.Location = New System.Drawing.Point(0, 0)
        Me._positionPanel.Name = "_positionPanel"
        Me._positionPanel.Size = New System.Drawing.Size(510, 474)
        '
        '_positionEditor
        '
        Me._positionEditor.LabelOrientation = Common.LabelOrientation.Top
        Me._positionEditor.Location = New System.Drawing.Point(32, 17)
        Me._positionEditor.AllowAddNewItem = True
        Me._positionEditor.Name = "_positionEditor"
        Me._positionEditor.Size = New System.Drawing.Size(205, 40)
        Me._positionEditor.TabIndex = 0
        '
        '_departmentIdEditor
        '
        Me._departmentIdEditor.LabelOrientation = Common.LabelOrientation.Top
        Me._departmentIdEditor.Location = New System.Drawing.Point(257, 17)
        Me._departmentIdEditor.AllowAddNewItem = True
        Me._departmentIdEditor.Name = "_departmentIdEditor"
        Me._departmentIdEditor.Size = New System.Drawing.Size(205, 40)
        Me._departmentIdEditor.TabIndex = 1
        '
        '_locationEditor
        '
        Me._locationEditor.LabelOrientation = Common.LabelOrientation.Top
        Me._locationEditor.Location = New System.Drawing.Point(32, 64)
        Me._locationEditor.AllowAddNewItem = True
        Me._locationEditor.Name = "_locationEditor"
        Me._locationEditor.Size = New System.Drawing.Size(205, 40)
        Me._locationEditor.TabIndex = 2
        '
        '_supervisorEditor
        '
        Me._supervisorEditor.LabelOrientation = Common.LabelOrientation.Top
        Me._supervisorEditor.Location = New System.Drawing.Point(257, 64)
        Me._supervisorEditor.AllowAddNewItem = True
        Me._supervisorEditor.Name = "_supervisorEditor"
        Me._supervisorEditor.Size = New System.Drawing.Size(205, 40)
        Me._supervisorEditor.TabIndex = 3
        '
        '_hireDateEditor
        '
        Me._hireDateEditor.LabelOrientation = Common.LabelOrientation.Top
        Me._hireDateEditor.Location = New System.Drawing.Point(32, 111)
        Me._hireDateEditor.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me._hireDateEditor.Name = "_hireDateEditor"
        Me._hireDateEditor.Size = New System.Drawing.Size(205, 40)
        Me._hireDateEditor.TabIndex = 4
        '
        '_positionDateEditor
        '
        Me._positionDateEditor.LabelOrientation = Common.LabelOrientation.Top
        Me._positionDateEditor.Location = New System.Drawing.Point(257, 111)
        Me._positionDateEditor.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me._positionDateEditor.Name = "_positionDateEditor"
        Me._positionDateEditor.Size = New System.Drawing.Size(205, 40)
        Me._positionDateEditor.TabIndex = 5
        '
        '_reviewDateEditor
        '
        Me._reviewDateEditor.LabelOrientation = Common.LabelOrientation.Top
        Me._reviewDateEditor.Location = New System.Drawing.Point(32, 158)
        Me._reviewDateEditor.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me._reviewDateEditor.Name = "_reviewDateEditor"
        Me._reviewDateEditor.Size = New System.Drawing.Size(205, 40)
        Me._reviewDateEditor.TabIndex = 6
        '
        '_planEditor
        '
        Me._planEditor.LabelOrientation = Common.LabelOrientation.Top
        Me._planEditor.Location = New System.Drawing.Point(257, 158)
        Me._planEditor.AllowAddNewItem = True
        Me._planEditor.Name = "_planEditor"
        Me._planEditor.Size = New System.Drawing.Size(205, 40)
        Me._planEditor.TabIndex = 7
        '
        '_label2
        '
        Me._label2.AutoSize = True
        Me._label2.Font = New System.Drawing.Font(Me.Font.FontFamily, 9.75!, System.Drawing.FontStyle.Bold)
        Me._label2.ForeColor = System.Drawing.Color.DarkBlue
        Me._label2.Location = New System.Drawing.Point(22, 209)
        Me._label2.Name = "_label2"
        Me._label2.TabIndex = 58
        Me._label2.Text = "Pay"
        '
        '_xpLine2
        '
        Me._xpLine2.BackColor = System.Drawing.Color.Transparent
        Me._xpLine2.SetLineColor(System.Drawing.Color.CornflowerBlue)
        Me._xpLine2.Location = New System.Drawing.Point(95, 215)
        Me._xpLine2.Name = "_xpLine2"
        Me._xpLine2.Size = New System.Drawing.Size(383, 10)
        Me._xpLine2.TabIndex = 59
        '
        '_salaryEditor
        '
        Me._salaryEditor.LabelOrientation = Common.LabelOrientation.Top
        Me._salaryEditor.Location = New System.Drawing.Point(32, 235)
        Me._salaryEditor.DecimalPlaces = 2
        Me._salaryEditor.Increment = New Decimal(New Integer() {100, 0, 0, 0})
        Me._salaryEditor.Maximum = New Decimal(New Integer() {276447231, 23283, 0, 0})
        Me._salaryEditor.ThousandsSeparator = True
        Me._salaryEditor.Name = "_salaryEditor"
        Me._salaryEditor.Size = New System.Drawing.Size(205, 40)
        Me._salaryEditor.TabIndex = 8
        '
        '_bonusPercentEditor
        '
        Me._bonusPercentEditor.LabelOrientation = Common.LabelOrientation.Top
        Me._bonusPercentEditor.Location = New System.Drawing.Point(257, 235)
        Me._bonusPercentEditor.Name = "_bonusPercentEditor"
        Me._bonusPercentEditor.Size = New System.Drawing.Size(205, 40)
        Me._bonusPercentEditor.TabIndex = 9
        '
        '_isHourlyEditor
        '
        Me._isHourlyEditor.Location = New System.Drawing.Point(32, 294)
        Me._isHourlyEditor.Name = "_isHourlyEditor"
        Me._isHourlyEditor.Size = New System.Drawing.Size(185, 24)
        Me._isHourlyEditor.TabIndex = 10
        '
        '_detailPanel
        '
        Me._detailPanel.Controls.Add(Me._birthDateEditor)
        Me._detailPanel.Controls.Add(Me._genderTypeEditor)
        Me._detailPanel.Controls.Add(Me._taxNumberEditor)
        Me._detailPanel.Controls.Add(Me._codeIdEditor)
        Me._detailPanel.Controls.Add(Me._exemptionsEditor)
        Me._detailPanel.Controls.Add(Me._w4StatusEditor)
        Me._detailPanel.Controls.Add(Me._veteranTypeEditor)
        Me._detailPanel.Controls.Add(Me._mobilityTypeEditor)
        Me._detailPanel.Controls.Add(Me._label3)
        Me._detailPanel.Controls.Add(Me._xpLine3)
        Me._detailPanel.Controls.Add(Me._statusEditor)
        Me._detailPanel.Controls.Add(Me._laborerEditor)
        Me._detailPanel.Controls.Add(Me._separationDateEditor)
        Me._detailPanel.Controls.Add(Me._isRehirableEditor)
        Me._detailPanel.Location = New System.Drawing.Point(0, 0)
        Me._detailPanel.Name = "_detailPanel"
        Me._detailPanel.Size = New System.Drawing.Size(510, 474)
        '
        '_birthDateEditor
        '
        Me._birthDateEditor.LabelOrientation = Common.LabelOrientation.Top
        Me._birthDateEditor.Location = New System.Drawing.Point(32, 17)
        Me._birthDateEditor.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me._birthDateEditor.Name = "_birthDateEditor"
        Me._birthDateEditor.Size = New System.Drawing.Size(205, 40)
        Me._birthDateEditor.TabIndex = 0
        '
        '_genderTypeEditor
        '
        Me._genderTypeEditor.LabelOrientation = Common.LabelOrientation.Top
        Me._genderTypeEditor.Location = New System.Drawing.Point(257, 17)
        Me._genderTypeEditor.AllowAddNewItem = True
        Me._genderTypeEditor.Name = "_genderTypeEditor"
        Me._genderTypeEditor.Size = New System.Drawing.Size(205, 40)
        Me._genderTypeEditor.TabIndex = 1
        '
        '_taxNumberEditor
        '
        Me._taxNumberEditor.LabelOrientation = Common.LabelOrientation.Top
        Me._taxNumberEditor.Location = New System.Drawing.Point(32, 64)
        Me._taxNumberEditor.Multiline = False
        Me._taxNumberEditor.Name = "_taxNumberEditor"
        Me._taxNumberEditor.Size = New System.Drawing.Size(205, 41)
        Me._taxNumberEditor.TabIndex = 2
        '
        '_codeIdEditor
        '
        Me._codeIdEditor.LabelOrientation = Common.LabelOrientation.Top
        Me._codeIdEditor.Location = New System.Drawing.Point(257, 64)
        Me._codeIdEditor.AllowAddNewItem = True
        Me._codeIdEditor.Name = "_codeIdEditor"
        Me._codeIdEditor.Size = New System.Drawing.Size(205, 40)
        Me._codeIdEditor.TabIndex = 3
        '
        '_exemptionsEditor
        '
        Me._exemptionsEditor.LabelOrientation = Common.LabelOrientation.Top
        Me._exemptionsEditor.Location = New System.Drawing.Point(32, 111)
        Me._exemptionsEditor.Name = "_exemptionsEditor"
        Me._exemptionsEditor.Size = New System.Drawing.Size(205, 40)
        Me._exemptionsEditor.TabIndex = 4
        '
        '_w4StatusEditor
        '
        Me._w4StatusEditor.LabelOrientation = Common.LabelOrientation.Top
        Me._w4StatusEditor.Location = New System.Drawing.Point(257, 111)
        Me._w4StatusEditor.AllowAddNewItem = True
        Me._w4StatusEditor.Name = "_w4StatusEditor"
        Me._w4StatusEditor.Size = New System.Drawing.Size(205, 40)
        Me._w4StatusEditor.TabIndex = 5
        '
        '_veteranTypeEditor
        '
        Me._veteranTypeEditor.LabelOrientation = Common.LabelOrientation.Top
        Me._veteranTypeEditor.Location = New System.Drawing.Point(32, 158)
        Me._veteranTypeEditor.AllowAddNewItem = True
        Me._veteranTypeEditor.Name = "_veteranTypeEditor"
        Me._veteranTypeEditor.Size = New System.Drawing.Size(205, 40)
        Me._veteranTypeEditor.TabIndex = 6
        '
        '_mobilityTypeEditor
        '
        Me._mobilityTypeEditor.LabelOrientation = Common.LabelOrientation.Top
        Me._mobilityTypeEditor.Location = New System.Drawing.Point(257, 158)
        Me._mobilityTypeEditor.AllowAddNewItem = True
        Me._mobilityTypeEditor.Name = "_mobilityTypeEditor"
        Me._mobilityTypeEditor.Size = New System.Drawing.Size(205, 40)
        Me._mobilityTypeEditor.TabIndex = 7
        '
        '_label3
        '
        Me._label3.AutoSize = True
        Me._label3.Font = New System.Drawing.Font(Me.Font.FontFamily, 9.75!, System.Drawing.FontStyle.Bold)
        Me._label3.ForeColor = System.Drawing.Color.DarkBlue
        Me._label3.Location = New System.Drawing.Point(22, 209)
        Me._label3.Name = "_label3"
        Me._label3.TabIndex = 58
        Me._label3.Text = "Status"
        '
        '_xpLine3
        '
        Me._xpLine3.BackColor = System.Drawing.Color.Transparent
        Me._xpLine3.SetLineColor(System.Drawing.Color.CornflowerBlue)
        Me._xpLine3.Location = New System.Drawing.Point(95, 215)
        Me._xpLine3.Name = "_xpLine3"
        Me._xpLine3.Size = New System.Drawing.Size(383, 10)
        Me._xpLine3.TabIndex = 59
        '
        '_statusEditor
        '
        Me._statusEditor.LabelOrientation = Common.LabelOrientation.Top
        Me._statusEditor.Location = New System.Drawing.Point(32, 235)
        Me._statusEditor.AllowAddNewItem = True
        Me._statusEditor.Name = "_statusEditor"
        Me._statusEditor.Size = New System.Drawing.Size(205, 40)
        Me._statusEditor.TabIndex = 8
        '
        '_laborerEditor
        '
        Me._laborerEditor.LabelOrientation = Common.LabelOrientation.Top
        Me._laborerEditor.Location = New System.Drawing.Point(257, 235)
        Me._laborerEditor.AllowAddNewItem = True
        Me._laborerEditor.Name = "_laborerEditor"
        Me._laborerEditor.Size = New System.Drawing.Size(205, 40)
        Me._laborerEditor.TabIndex = 9
        '
        '_separationDateEditor
        '
        Me._separationDateEditor.LabelOrientation = Common.LabelOrientation.Top
        Me._separationDateEditor.Location = New System.Drawing.Point(32, 282)
        Me._separationDateEditor.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me._separationDateEditor.Name = "_separationDateEditor"
        Me._separationDateEditor.Size = New System.Drawing.Size(205, 40)
        Me._separationDateEditor.TabIndex = 10
        '
        '_isRehirableEditor
        '
        Me._isRehirableEditor.Location = New System.Drawing.Point(257, 294)
        Me._isRehirableEditor.Name = "_isRehirableEditor"
        Me._isRehirableEditor.Size = New System.Drawing.Size(185, 24)
        Me._isRehirableEditor.TabIndex = 11
        '
        '_commentPanel
        '
        Me._commentPanel.Controls.Add(Me._referenceEditor)
        Me._commentPanel.Controls.Add(Me._languagesEditor)
        Me._commentPanel.Controls.Add(Me._degreesEditor)
        Me._commentPanel.Controls.Add(Me._commentsEditor)
        Me._commentPanel.Location = New System.Drawing.Point(0, 0)
        Me._commentPanel.Name = "_commentPanel"
        Me._commentPanel.Size = New System.Drawing.Size(510, 474)
        '
        '_referenceEditor
        '
        Me._referenceEditor.LabelOrientation = Common.LabelOrientation.Top
        Me._referenceEditor.Location = New System.Drawing.Point(32, 17)
        Me._referenceEditor.AllowAddNewItem = True
        Me._referenceEditor.Name = "_referenceEditor"
        Me._referenceEditor.Size = New System.Drawing.Size(205, 40)
        Me._referenceEditor.TabIndex = 0
        '
        '_languagesEditor
        '
        Me._languagesEditor.LabelOrientation = Common.LabelOrientation.Top
        Me._languagesEditor.Location = New System.Drawing.Point(32, 64)
        Me._languagesEditor.Multiline = True
        Me._languagesEditor.Name = "_languagesEditor"
        Me._languagesEditor.Size = New System.Drawing.Size(410, 57)
        Me._languagesEditor.TabIndex = 1
        '
        '_degreesEditor
        '
        Me._degreesEditor.LabelOrientation = Common.LabelOrientation.Top
        Me._degreesEditor.Location = New System.Drawing.Point(32, 133)
        Me._degreesEditor.Multiline = True
        Me._degreesEditor.Name = "_degreesEditor"
        Me._degreesEditor.Size = New System.Drawing.Size(410, 85)
        Me._degreesEditor.TabIndex = 2
        '
        '_commentsEditor
        '
        Me._commentsEditor.LabelOrientation = Common.LabelOrientation.Top
        Me._commentsEditor.Location = New System.Drawing.Point(32, 230)
        Me._commentsEditor.Multiline = True
        Me._commentsEditor.Name = "_commentsEditor"
        Me._commentsEditor.Size = New System.Drawing.Size(410, 99)
        Me._commentsEditor.TabIndex = 3
        '
        '_accrualPanel
        '
        Me._accrualPanel.Controls.Add(Me._accrualList)
        Me._accrualPanel.Location = New System.Drawing.Point(0, 0)
        Me._accrualPanel.Name = "_accrualPanel"
        Me._accrualPanel.Padding = New System.Windows.Forms.Padding(1)
        Me._accrualPanel.Size = New System.Drawing.Size(510, 474)
        '
        '_accrualList
        '
        Me._accrualList.Dock = System.Windows.Forms.DockStyle.Fill
        Me._accrualList.Name = "_accrualList"
        Me._accrualList.TabIndex = 0
        '
        '_annualPanel
        '
        Me._annualPanel.Controls.Add(Me._annualList)
        Me._annualPanel.Location = New System.Drawing.Point(0, 0)
        Me._annualPanel.Name = "_annualPanel"
        Me._annualPanel.Padding = New System.Windows.Forms.Padding(1)
        Me._annualPanel.Size = New System.Drawing.Size(510, 474)
        '
        '_annualList
        '
        Me._annualList.Dock = System.Windows.Forms.DockStyle.Fill
        Me._annualList.Name = "_annualList"
        Me._annualList.TabIndex = 0
        '
        '_documentPanel
        '
        Me._documentPanel.Controls.Add(Me._documentList)
        Me._documentPanel.Location = New System.Drawing.Point(0, 0)
        Me._documentPanel.Name = "_documentPanel"
        Me._documentPanel.Padding = New System.Windows.Forms.Padding(1)
        Me._documentPanel.Size = New System.Drawing.Size(510, 474)
        '
        '_documentList
        '
        Me._documentList.Dock = System.Windows.Forms.DockStyle.Fill
        Me._documentList.Name = "_documentList"
        Me._documentList.TabIndex = 0
        '
        '_grantPanel
        '
        Me._grantPanel.Controls.Add(Me._grantList)
        Me._grantPanel.Location = New System.Drawing.Point(0, 0)
        Me._grantPanel.Name = "_grantPanel"
        Me._grantPanel.Padding = New System.Windows.Forms.Padding(1)
        Me._grantPanel.Size = New System.Drawing.Size(510, 474)
        '
        '_grantList
        '
        Me._grantList.Dock = System.Windows.Forms.DockStyle.Fill
        Me._grantList.Name = "_grantList"
        Me._grantList.TabIndex = 0
        '
        '_photoPanel
        '
        Me._photoPanel.Controls.Add(Me._photoList)
        Me._photoPanel.Location = New System.Drawing.Point(0, 0)
        Me._photoPanel.Name = "_photoPanel"
        Me._photoPanel.Padding = New System.Windows.Forms.Padding(1)
        Me._photoPanel.Size = New System.Drawing.Size(510, 474)
        '
        '_photoList
        '
        Me._photoList.Dock = System.Windows.Forms.DockStyle.Fill
        Me._photoList.Name = "_photoList"
        Me._photoList.TabIndex = 0
        '
        '_reviewPanel
        '
        Me._reviewPanel.Controls.Add(Me._reviewList)
        Me._reviewPanel.Location = New System.Drawing.Point(0, 0)
        Me._reviewPanel.Name = "_reviewPanel"
        Me._reviewPanel.Padding = New System.Windows.Forms.Padding(1)
        Me._reviewPanel.Size = New System.Drawing.Size(510, 474)
        '
        '_reviewList
        '
        Me._reviewList.Dock = System.Windows.Forms.DockStyle.Fill
        Me._reviewList.Name = "_reviewList"
        Me._reviewList.TabIndex = 0
        '
        '_targetPanel
        '
        Me._targetPanel.Controls.Add(Me._targetList)
        Me._targetPanel.Location = New System.Drawing.Point(0, 0)
        Me._targetPanel.Name = "_targetPanel"
        Me._targetPanel.Padding = New System.Windows.Forms.Padding(1)
        Me._targetPanel.Size = New System.Drawing.Size(510, 474)
        '
        '_targetList
        '
        Me._targetList.Dock = System.Windows.Forms.DockStyle.Fill
        Me._targetList.Name = "_targetList"
        Me._targetList.TabIndex = 0
        '
        '_successionPanel
        '
        Me._successionPanel.Controls.Add(Me._successionList)
        Me._successionPanel.Location = New System.Drawing.Point(0, 0)
        Me._successionPanel.Name = "_successionPanel"
        Me._successionPanel.Padding = New System.Windows.Forms.Padding(1)
        Me._successionPanel.Size = New System.Drawing.Size(510, 474)
        '
        '_successionList
        '
        Me._successionList.Dock = System.Windows.Forms.DockStyle.Fill
        Me._successionList.Name = "_successionList"
        Me._successionList.TabIndex = 0
        '
        '_agreementLink
        '
        Me._agreementLink.AutoSize = True
        Me._agreementLink.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me._agreementLink.Location = New System.Drawing.Point(7, 372)
        Me._agreementLink.Name = "_agreementLink"
        Me._agreementLink.TabIndex = 2
        Me._agreementLink.TabStop = True
        Me._agreementLink.Text = "Employment letter"
        '
        '_separationLink
        '
        Me._separationLink.AutoSize = True
        Me._separationLink.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me._separationLink.Location = New System.Drawing.Point(7, 396)
        Me._separationLink.Name = "_separationLink"
        Me._separationLink.TabIndex = 3
        Me._separationLink.TabStop = True
        Me._separationLink.Text = "Separation letter"
        '
        '_xpCaption1
        '
        Me._xpCaption1.Dock = System.Windows.Forms.DockStyle.Top
        Me._xpCaption1.Font = New System.Drawing.Font(Me.Font, System.Drawing.FontStyle.Bold)
        Me._xpCaption1.Location = New System.Drawing.Point(3, 3)
        Me._xpCaption1.Name = "_xpCaption1"
        Me._xpCaption1.Size = New System.Drawing.Size(674, 20)
        Me._xpCaption1.TabIndex = 4
        Me._xpCaption1.Tag = "{0}"
        Me._xpCaption1.SetCaption("")
        '
        'EmployeeDetailView
        '
        Me.Controls.Add(Me._agreementLink)
        Me.Controls.Add(Me._separationLink)
        Me.Controls.Add(Me._navigation)
        Me.Controls.Add(Me._panelManager)
        Me.Controls.Add(Me._xpCaption1)
        Me.Name = "EmployeeDetailView"
        Me.Padding = New System.Windows.Forms.Padding(3)
        Me.Size = New System.Drawing.Size(680, 500)
        Me._panelManager.ResumeLayout(False)
        Me._generalPanel.ResumeLayout(False)
        Me._generalPanel.PerformLayout()
        Me._contactPanel.ResumeLayout(False)
        Me._contactPanel.PerformLayout()
        Me._positionPanel.ResumeLayout(False)
        Me._positionPanel.PerformLayout()
        Me._detailPanel.ResumeLayout(False)
        Me._detailPanel.PerformLayout()
        Me._commentPanel.ResumeLayout(False)
        Me._commentPanel.PerformLayout()
        Me._accrualPanel.ResumeLayout(False)
        Me._annualPanel.ResumeLayout(False)
        Me._documentPanel.ResumeLayout(False)
        Me._grantPanel.ResumeLayout(False)
        Me._photoPanel.ResumeLayout(False)
        Me._reviewPanel.ResumeLayout(False)
        Me._targetPanel.ResumeLayout(False)
        Me._successionPanel.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

#Region " Other names "
    ' The code files name these controls three ways: Get...() in EmployeeDetailView.vb, the names
    ' in EmployeeDetailView.Actions.vb, and a few lower-case ones. Each name below returns the
    ' control declared above.
    Private Function GetAccrualNav() As DevComponents.DotNetBar.ButtonItem
        Return _accrualNav
    End Function
    Private Function GetAccrualPanel() As Common.ManagedPanel
        Return _accrualPanel
    End Function
    Private Function GetAddress1Editor() As Framework.Gui.Editors.EmployeeAddress1
        Return _address1Editor
    End Function
    Private Function GetAddress2Editor() As Framework.Gui.Editors.EmployeeAddress2
        Return _address2Editor
    End Function
    Private Function GetAddress3Editor() As Framework.Gui.Editors.EmployeeAddress3
        Return _address3Editor
    End Function
    Private Function GetAnnualNav() As DevComponents.DotNetBar.ButtonItem
        Return _annualNav
    End Function
    Private Function GetAnnualPanel() As Common.ManagedPanel
        Return _annualPanel
    End Function
    Private Function GetBirthDateEditor() As Framework.Gui.Editors.EmployeeBirthDate
        Return _birthDateEditor
    End Function
    Private Function GetBonusPercentEditor() As Framework.Gui.Editors.EmployeeBonusPercent
        Return _bonusPercentEditor
    End Function
    Private Function GetCellPhoneEditor() As Framework.Gui.Editors.EmployeeCellPhone
        Return _cellPhoneEditor
    End Function
    Private Function GetCityIdEditor() As Framework.Gui.Editors.EmployeeCityID
        Return _cityIdEditor
    End Function
    Private Function GetCodeIdEditor() As Framework.Gui.Editors.EmployeeCodeID
        Return _codeIdEditor
    End Function
    Private Function GetCommentsEditor() As Framework.Gui.Editors.EmployeeComments
        Return _commentsEditor
    End Function
    Private Function GetDegreesEditor() As Framework.Gui.Editors.EmployeeDegrees
        Return _degreesEditor
    End Function
    Private Function GetDepartmentIdEditor() As Framework.Gui.Editors.EmployeeDepartmentID
        Return _departmentIdEditor
    End Function
    Private Function GetDistrictIdEditor() As Framework.Gui.Editors.EmployeeDistrictID
        Return _districtIdEditor
    End Function
    Private Function GetDocumentNav() As DevComponents.DotNetBar.ButtonItem
        Return _documentNav
    End Function
    Private Function GetDocumentPanel() As Common.ManagedPanel
        Return _documentPanel
    End Function
    Private Function GetEmail1Editor() As Framework.Gui.Editors.EmployeeEmail1
        Return _email1Editor
    End Function
    Private Function GetEmail2Editor() As Framework.Gui.Editors.EmployeeEmail2
        Return _email2Editor
    End Function
    Private Function GetExemptionsEditor() As Framework.Gui.Editors.EmployeeExemptions
        Return _exemptionsEditor
    End Function
    Private Function GetFaxPhoneEditor() As Framework.Gui.Editors.EmployeeFaxPhone
        Return _faxPhoneEditor
    End Function
    Private Function GetFirstNameEditor() As Framework.Gui.Editors.EmployeeFirstName
        Return _firstNameEditor
    End Function
    Private Function GetGenderTypeEditor() As Framework.Gui.Editors.EmployeeGenderTypeID
        Return _genderTypeEditor
    End Function
    Private Function GetGeneralNav() As DevComponents.DotNetBar.ButtonItem
        Return _generalNav
    End Function
    Private Function GetGeneralPanel() As Common.ManagedPanel
        Return _generalPanel
    End Function
    Private Function GetGrantNav() As DevComponents.DotNetBar.ButtonItem
        Return _grantNav
    End Function
    Private Function GetHireDateEditor() As Framework.Gui.Editors.EmployeeHireDate
        Return _hireDateEditor
    End Function
    Private Function GetHomePhoneEditor() As Framework.Gui.Editors.EmployeeHomePhone
        Return _homePhoneEditor
    End Function
    Private Function GetIsHourlyEditor() As Framework.Gui.Editors.EmployeeIsHourly
        Return _isHourlyEditor
    End Function
    Private Function GetIsRehirableEditor() As Framework.Gui.Editors.EmployeeIsRehirable
        Return _isRehirableEditor
    End Function
    Private Function GetLaborerEditor() As Framework.Gui.Editors.EmployeeLaborerID
        Return _laborerEditor
    End Function
    Private Function GetLanguagesEditor() As Framework.Gui.Editors.EmployeeLanguages
        Return _languagesEditor
    End Function
    Private Function GetLastNameEditor() As Framework.Gui.Editors.EmployeeLastName
        Return _lastNameEditor
    End Function
    Private Function GetLocationEditor() As Framework.Gui.Editors.EmployeeLocationID
        Return _locationEditor
    End Function
    Private Function GetMiddleNameEditor() As Framework.Gui.Editors.EmployeeMiddleName
        Return _middleNameEditor
    End Function
    Private Function GetMobilityTypeEditor() As Framework.Gui.Editors.EmployeeMobilityTypeID
        Return _mobilityTypeEditor
    End Function
    Private Function GetNumberEditor() As Framework.Gui.Editors.EmployeeNumber
        Return _numberEditor
    End Function
    Private Function GetOfficePhoneEditor() As Framework.Gui.Editors.EmployeeOfficePhone
        Return _officePhoneEditor
    End Function
    Private Function GetPanelManager() As Common.PanelManager
        Return _panelManager
    End Function
    Private Function GetPhotoNav() As DevComponents.DotNetBar.ButtonItem
        Return _photoNav
    End Function
    Private Function GetPlanEditor() As Framework.Gui.Editors.EmployeePlanID
        Return _planEditor
    End Function
    Private Function GetPositionDateEditor() As Framework.Gui.Editors.EmployeePositionDate
        Return _positionDateEditor
    End Function
    Private Function GetPositionEditor() As Framework.Gui.Editors.EmployeePositionID
        Return _positionEditor
    End Function
    Private Function GetReferenceEditor() As Framework.Gui.Editors.EmployeeReferenceID
        Return _referenceEditor
    End Function
    Private Function GetReviewDateEditor() As Framework.Gui.Editors.EmployeeReviewDate
        Return _reviewDateEditor
    End Function
    Private Function GetReviewNav() As DevComponents.DotNetBar.ButtonItem
        Return _reviewNav
    End Function
    Private Function GetSalaryEditor() As Framework.Gui.Editors.EmployeeSalary
        Return _salaryEditor
    End Function
    Private Function GetSeparationDateEditor() As Framework.Gui.Editors.EmployeeSeparationDate
        Return _separationDateEditor
    End Function
    Private Function GetStatusEditor() As Framework.Gui.Editors.EmployeeStatusID
        Return _statusEditor
    End Function
    Private Function GetTargetNav() As DevComponents.DotNetBar.ButtonItem
        Return _targetNav
    End Function
    Private Function GetSupervisorEditor() As Framework.Gui.Editors.EmployeeSupervisorEmployeeID
        Return _supervisorEditor
    End Function
    Private Function GetTaxNumberEditor() As Framework.Gui.Editors.EmployeeTaxNumber
        Return _taxNumberEditor
    End Function
    Private Function GetVeteranTypeEditor() As Framework.Gui.Editors.EmployeeVeteranTypeID
        Return _veteranTypeEditor
    End Function
    Private Function GetW4StatusEditor() As Framework.Gui.Editors.EmployeeW4StatusID
        Return _w4StatusEditor
    End Function
    Private Function GetZipCodeEditor() As Framework.Gui.Editors.EmployeeZipCode
        Return _zipCodeEditor
    End Function
    Private ReadOnly Property detailNav() As DevComponents.DotNetBar.ButtonItem
        Get
            Return _detailNav
        End Get
    End Property
    Private ReadOnly Property contactNav() As DevComponents.DotNetBar.ButtonItem
        Get
            Return _contactNav
        End Get
    End Property
    Private ReadOnly Property commentNav() As DevComponents.DotNetBar.ButtonItem
        Get
            Return _commentNav
        End Get
    End Property
    Private ReadOnly Property positionNav() As DevComponents.DotNetBar.ButtonItem
        Get
            Return _positionNav
        End Get
    End Property
    Private ReadOnly Property xpCaption1() As CaptionControl
        Get
            Return _xpCaption1
        End Get
    End Property
    Private ReadOnly Property GeneralNav() As DevComponents.DotNetBar.ButtonItem
        Get
            Return _generalNav
        End Get
    End Property
    Private ReadOnly Property AccrualNav() As DevComponents.DotNetBar.ButtonItem
        Get
            Return _accrualNav
        End Get
    End Property
    Private ReadOnly Property AnnualNav() As DevComponents.DotNetBar.ButtonItem
        Get
            Return _annualNav
        End Get
    End Property
    Private ReadOnly Property DocumentNav() As DevComponents.DotNetBar.ButtonItem
        Get
            Return _documentNav
        End Get
    End Property
    Private ReadOnly Property GrantNav() As DevComponents.DotNetBar.ButtonItem
        Get
            Return _grantNav
        End Get
    End Property
    Private ReadOnly Property PhotoNav() As DevComponents.DotNetBar.ButtonItem
        Get
            Return _photoNav
        End Get
    End Property
    Private ReadOnly Property ReviewNav() As DevComponents.DotNetBar.ButtonItem
        Get
            Return _reviewNav
        End Get
    End Property
    Private ReadOnly Property TargetNav() As DevComponents.DotNetBar.ButtonItem
        Get
            Return _targetNav
        End Get
    End Property
    Private ReadOnly Property SectionHost() As Common.PanelManager
        Get
            Return _panelManager
        End Get
    End Property
    Private ReadOnly Property GrantPanel() As Common.ManagedPanel
        Get
            Return _grantPanel
        End Get
    End Property
    Private ReadOnly Property PhotoPanel() As Common.ManagedPanel
        Get
            Return _photoPanel
        End Get
    End Property
    Private ReadOnly Property ReviewPanel() As Common.ManagedPanel
        Get
            Return _reviewPanel
        End Get
    End Property
    Private ReadOnly Property TargetPanel() As Common.ManagedPanel
        Get
            Return _targetPanel
        End Get
    End Property
    Private ReadOnly Property ContactPanel() As Common.ManagedPanel
        Get
            Return _contactPanel
        End Get
    End Property
    Private ReadOnly Property PositionPanel() As Common.ManagedPanel
        Get
            Return _positionPanel
        End Get
    End Property
    Private ReadOnly Property DetailPanel() As Common.ManagedPanel
        Get
            Return _detailPanel
        End Get
    End Property
    Private ReadOnly Property CommentPanel() As Common.ManagedPanel
        Get
            Return _commentPanel
        End Get
    End Property
    Private ReadOnly Property StatusEditor() As Framework.Gui.Editors.EmployeeStatusID
        Get
            Return _statusEditor
        End Get
    End Property
    Private ReadOnly Property CityIdEditor() As Framework.Gui.Editors.EmployeeCityID
        Get
            Return _cityIdEditor
        End Get
    End Property
    Private ReadOnly Property CodeEditor() As Framework.Gui.Editors.EmployeeCodeID
        Get
            Return _codeIdEditor
        End Get
    End Property
    Private ReadOnly Property DepartmentIdEditor() As Framework.Gui.Editors.EmployeeDepartmentID
        Get
            Return _departmentIdEditor
        End Get
    End Property
    Private ReadOnly Property DistrictEditor() As Framework.Gui.Editors.EmployeeDistrictID
        Get
            Return _districtIdEditor
        End Get
    End Property
    Private ReadOnly Property GenderTypeEditor() As Framework.Gui.Editors.EmployeeGenderTypeID
        Get
            Return _genderTypeEditor
        End Get
    End Property
    Private ReadOnly Property LaborerEditor() As Framework.Gui.Editors.EmployeeLaborerID
        Get
            Return _laborerEditor
        End Get
    End Property
    Private ReadOnly Property LocationEditor() As Framework.Gui.Editors.EmployeeLocationID
        Get
            Return _locationEditor
        End Get
    End Property
    Private ReadOnly Property MobilityTypeEditor() As Framework.Gui.Editors.EmployeeMobilityTypeID
        Get
            Return _mobilityTypeEditor
        End Get
    End Property
    Private ReadOnly Property PlanEditor() As Framework.Gui.Editors.EmployeePlanID
        Get
            Return _planEditor
        End Get
    End Property
    Private ReadOnly Property PositionEditor() As Framework.Gui.Editors.EmployeePositionID
        Get
            Return _positionEditor
        End Get
    End Property
    Private ReadOnly Property ReferenceEditor() As Framework.Gui.Editors.EmployeeReferenceID
        Get
            Return _referenceEditor
        End Get
    End Property
    Private ReadOnly Property SupervisorEditor() As Framework.Gui.Editors.EmployeeSupervisorEmployeeID
        Get
            Return _supervisorEditor
        End Get
    End Property
    Private ReadOnly Property VeteranTypeEditor() As Framework.Gui.Editors.EmployeeVeteranTypeID
        Get
            Return _veteranTypeEditor
        End Get
    End Property
    Private ReadOnly Property W4StatusEditor() As Framework.Gui.Editors.EmployeeW4StatusID
        Get
            Return _w4StatusEditor
        End Get
    End Property
    Private ReadOnly Property SeparationDateEditor() As Framework.Gui.Editors.EmployeeSeparationDate
        Get
            Return _separationDateEditor
        End Get
    End Property
#End Region

End Class
