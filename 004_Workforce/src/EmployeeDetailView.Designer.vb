#Region " Imports "

Imports ArkitechEBC.Common

#End Region

<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend NotInheritable Class EmployeeDetailView : Inherits Framework.Gui.EmployeeBaseView

#Region " Designer Methods "
    Friend WithEvents _navigation As DevComponents.DotNetBar.ItemPanel
    Friend WithEvents _panelManager As ArkitechEBC.Common.PanelManager
    Friend WithEvents _generalPanel As ArkitechEBC.Common.ManagedPanel
    Friend WithEvents _accrualPanel As ArkitechEBC.Common.ManagedPanel
    Friend WithEvents _accrualList As AccrualListPane
    Friend WithEvents _accrualNav As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents _annualPanel As ArkitechEBC.Common.ManagedPanel
    Friend WithEvents _annualList As AnnualListPane
    Friend WithEvents _successionList As SuccessionListPane
    Friend WithEvents _annualNav As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents _documentPanel As ArkitechEBC.Common.ManagedPanel
    Friend WithEvents _documentList As DocumentListPane
    Friend WithEvents _documentNav As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents _grantPanel As ArkitechEBC.Common.ManagedPanel
    Friend WithEvents _grantList As GrantListPane
    Friend WithEvents _grantNav As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents _photoPanel As ArkitechEBC.Common.ManagedPanel
    Friend WithEvents _photoList As PhotoListPane
    Friend WithEvents _photoNav As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents _reviewPanel As ArkitechEBC.Common.ManagedPanel
    Friend WithEvents _reviewList As ReviewListPane
    Friend WithEvents _reviewNav As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents _targetPanel As ArkitechEBC.Common.ManagedPanel
    Friend WithEvents _targetList As TargetListPane
    Friend WithEvents _targetNav As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents _generalNav As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents _focusProvider As ArkitechEBC.Common.XPFocusProvider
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
    Friend WithEvents _detailPanel As ArkitechEBC.Common.ManagedPanel
    Friend WithEvents _contactPanel As ArkitechEBC.Common.ManagedPanel
    Friend WithEvents _commentPanel As ArkitechEBC.Common.ManagedPanel
    Friend WithEvents _label1 As System.Windows.Forms.Label
    Friend WithEvents _xpLine1 As SeparatorLine
    Friend WithEvents _positionNav As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents _positionPanel As ArkitechEBC.Common.ManagedPanel
    Friend WithEvents _label2 As System.Windows.Forms.Label
    Friend WithEvents _xpLine2 As SeparatorLine
    Friend WithEvents _label3 As System.Windows.Forms.Label
    Friend WithEvents _xpLine3 As SeparatorLine
    Friend WithEvents _successionPanel As ArkitechEBC.Common.ManagedPanel
    Friend WithEvents _xpCaption1 As CaptionControl
    Friend WithEvents _toolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents _agreementLink As System.Windows.Forms.LinkLabel
    Friend WithEvents _separationLink As System.Windows.Forms.LinkLabel
#End Region

    Public Sub New()
        InitializeComponent()
        AddHandler Me.Load, AddressOf OnViewLoad
    End Sub

End Class
