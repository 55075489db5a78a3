Imports DevComponents.DotNetBar


Partial Friend NotInheritable Class MainForm
    Inherits Global.DevComponents.DotNetBar.Office2007Form

#Region "VARIABLES"
    Friend WithEvents _mainMenuBar As Global.DevComponents.DotNetBar.Bar

    Friend WithEvents _fileMenu As Global.DevComponents.DotNetBar.ButtonItem

    Friend WithEvents _newFileMenu As Global.DevComponents.DotNetBar.ButtonItem

    Friend WithEvents _fileEmployeeItem As Global.DevComponents.DotNetBar.ButtonItem

    Friend WithEvents _fileApplicantItem As Global.DevComponents.DotNetBar.ButtonItem
    Friend WithEvents _fileOpenItem As Global.DevComponents.DotNetBar.ButtonItem
    Friend WithEvents _fileSaveAsItem As Global.DevComponents.DotNetBar.ButtonItem


    Friend WithEvents _securityMenu As Global.DevComponents.DotNetBar.ButtonItem
    Friend WithEvents _filePrintItem As Global.DevComponents.DotNetBar.ButtonItem
    Friend WithEvents _fileExitItem As Global.DevComponents.DotNetBar.ButtonItem
    Friend WithEvents _editMenu As Global.DevComponents.DotNetBar.ButtonItem
    Friend WithEvents _editDeleteItem As Global.DevComponents.DotNetBar.ButtonItem
    Friend WithEvents _editSelectAllItem As Global.DevComponents.DotNetBar.ButtonItem
    Friend WithEvents _editActiveItem As Global.DevComponents.DotNetBar.ButtonItem
    Friend WithEvents _editInactiveItem As Global.DevComponents.DotNetBar.ButtonItem
    Friend WithEvents _editOptionsItem As Global.DevComponents.DotNetBar.ButtonItem
    Friend WithEvents _viewMenu As Global.DevComponents.DotNetBar.ButtonItem
    Friend WithEvents _viewRefreshItem As Global.DevComponents.DotNetBar.ButtonItem
    Friend WithEvents _viewExportItem As Global.DevComponents.DotNetBar.ButtonItem
    Friend WithEvents _companyMenu As Global.DevComponents.DotNetBar.ButtonItem
    Friend WithEvents _companyAccountItem As Global.DevComponents.DotNetBar.ButtonItem
    Friend WithEvents _companyDepartmentItem As Global.DevComponents.DotNetBar.ButtonItem
    Friend WithEvents _companyLocationsItem As Global.DevComponents.DotNetBar.ButtonItem
    Friend WithEvents _companyPositionItem As Global.DevComponents.DotNetBar.ButtonItem
    Friend WithEvents _companyReferralItem As Global.DevComponents.DotNetBar.ButtonItem
    Friend WithEvents _listMenu As Global.DevComponents.DotNetBar.ButtonItem
    Friend WithEvents _listApplicantsItem As Global.DevComponents.DotNetBar.ButtonItem
    Friend WithEvents _listEmployeeItem As Global.DevComponents.DotNetBar.ButtonItem
    Friend WithEvents _listTimeItem As Global.DevComponents.DotNetBar.ButtonItem
    Friend WithEvents _listReviewItem As Global.DevComponents.DotNetBar.ButtonItem
    Friend WithEvents _listExtraItem As Global.DevComponents.DotNetBar.ButtonItem
    Friend WithEvents _listDocumentItem As Global.DevComponents.DotNetBar.ButtonItem
    Friend WithEvents _graphsItem As Global.DevComponents.DotNetBar.ButtonItem
    Friend WithEvents _reportsMenu As Global.DevComponents.DotNetBar.ButtonItem
    Friend WithEvents _reportEmployeeItem As Global.DevComponents.DotNetBar.ButtonItem
    Friend WithEvents _reportAccrualItem As Global.DevComponents.DotNetBar.ButtonItem
    Friend WithEvents _reportBonusItem As Global.DevComponents.DotNetBar.ButtonItem
    Friend WithEvents _reportCompensationItem As Global.DevComponents.DotNetBar.ButtonItem
    Friend WithEvents _reportDepartmentItem As Global.DevComponents.DotNetBar.ButtonItem
    Friend WithEvents _reportDocumentItem As Global.DevComponents.DotNetBar.ButtonItem
    Friend WithEvents _reportFmlaItem As Global.DevComponents.DotNetBar.ButtonItem
    Friend WithEvents _reportLocationItem As Global.DevComponents.DotNetBar.ButtonItem
    Friend WithEvents _reportPerformItem As Global.DevComponents.DotNetBar.ButtonItem


    Friend WithEvents _reportReviewItem As Global.DevComponents.DotNetBar.ButtonItem
    Friend WithEvents _reportStockItem As Global.DevComponents.DotNetBar.ButtonItem
    Friend WithEvents _reportPlanItem As Global.DevComponents.DotNetBar.ButtonItem
    Friend WithEvents _reportTermItem As Global.DevComponents.DotNetBar.ButtonItem
    Friend WithEvents _reportApplicantItem As Global.DevComponents.DotNetBar.ButtonItem
    Friend WithEvents _helpMenu As Global.DevComponents.DotNetBar.ButtonItem
    Friend WithEvents _aboutItem As Global.DevComponents.DotNetBar.ButtonItem
    Friend WithEvents _standardBar As Global.DevComponents.DotNetBar.Bar

#End Region

End Class
