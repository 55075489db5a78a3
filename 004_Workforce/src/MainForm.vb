Imports DevComponents.DotNetBar
Imports Manco.Licensing
Imports System.Threading

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<System.ComponentModel.LicenseProvider(GetType(LicenseProvider))> _
Partial Friend NotInheritable Class MainForm
    Inherits Office2007Form
    Implements ILicenseKeyProvider

#Region " Windows Form Designer generated code "

    'Required by the Windows Form Designer
    Private _components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods with a Handles clause attach to these fields. Assigning a new object
    ''' to a field moves those handlers to it, and assigning Nothing detaches them.
    ''' </summary>
    Friend WithEvents _expandableSplitter As DevComponents.DotNetBar.ExpandableSplitter
    Friend WithEvents _tabControlPanel As DevComponents.DotNetBar.TabControlPanel
    Friend WithEvents _panelEx As DevComponents.DotNetBar.PanelEx
    Friend WithEvents _tabItemTwo As DevComponents.DotNetBar.TabItem
    Friend WithEvents _tabItemFour As DevComponents.DotNetBar.TabItem
    Friend WithEvents _notesListView As System.Windows.Forms.ListView
    Friend WithEvents _notesImageList As System.Windows.Forms.ImageList
    Friend WithEvents _tabItemFive As DevComponents.DotNetBar.TabItem
    Friend WithEvents _toolTip As System.Windows.Forms.ToolTip
    Friend WithEvents _leftPane As MainForm2
    Friend WithEvents _contentPanel As System.Windows.Forms.Panel
    Friend WithEvents _mainHost As ViewHost
    Friend WithEvents _headerControl As CaptionControl
    Friend WithEvents _dotNetBarManager As DevComponents.DotNetBar.DotNetBarManager
    Friend WithEvents _bottomDockSite As DevComponents.DotNetBar.DockSite
    Friend WithEvents _leftDockSite As DevComponents.DotNetBar.DockSite
    Friend WithEvents _rightDockSite As DevComponents.DotNetBar.DockSite
    Friend WithEvents _topDockSite As DevComponents.DotNetBar.DockSite
    Friend WithEvents _timeButton As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents _offerButton As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents _applicantButton As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents _employeeButton As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents _printButton As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents _deleteButton As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents _refreshButton As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents _openMenuItem As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents _saveAsMenuItem As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents _printMenuItem As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents _exitMenuItem As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents _statusBar As DevComponents.DotNetBar.Bar
    Friend WithEvents _statusLabel As DevComponents.DotNetBar.LabelItem
    Friend WithEvents _messageLabel As DevComponents.DotNetBar.LabelItem
    Friend WithEvents _progressBar As DevComponents.DotNetBar.ProgressBarItem
    Friend WithEvents _findButton As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents _employeeMenuItem As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents _applicantMenuItem As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents _timeMenuItem As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents _newMenuItem As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents _manageMenuItem As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents _activeMenuItem As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents _inactiveMenuItem As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents _deleteMenuItem As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents _selectAllMenuItem As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents _refreshMenuItem As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents _optionsMenuItem As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents _accountMenuItem As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents _departmentMenuItem As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents _locationMenuItem As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents _positionMenuItem As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents _referralMenuItem As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents _listApplicantsMenuItem As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents _employeesMenuItem As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents _timeEntriesMenuItem As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents _employeeMenuItemAlt As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents _timeMenuItemAlt As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents _reviewMenuItem As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents _targetMenuItem As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents _documentMenuItem As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents _eeocMenuItem As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents _termsMenuItem As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents _demoMenuItem As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents _exportMenuItem As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents _aboutMenuItem As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents _reportEmployeeButton As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents _reportAccrualButton As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents _reportBonusButton As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents _reportCompensationButton As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents _reportDepartmentButton As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents _reportDocumentButton As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents _reportFmlaButton As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents _reportPerformButton As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents _reportLocationButton As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents _reportReviewButton As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents _reportStockButton As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents _reportPlanButton As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents _reportTermButton As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents _reportApplicantButton As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents _applicantMenuItemAlt As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents _dockSite1 As DevComponents.DotNetBar.DockSite
    Friend WithEvents _dockSite2 As DevComponents.DotNetBar.DockSite
    Friend WithEvents _dockSite3 As DevComponents.DotNetBar.DockSite

    Friend WithEvents _listTargetItem As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents _newButton As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents _employeeToolButton As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents _applicantToolButton As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents _offerToolButton As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents _timeToolButton As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents _printToolButton As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents _deleteToolButton As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents _refreshToolButton As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents _customizeStandardItem As DevComponents.DotNetBar.CustomizeItem
    Friend WithEvents _editBar As DevComponents.DotNetBar.Bar
    Friend WithEvents _findToolButton As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents _customizeEditItem As DevComponents.DotNetBar.CustomizeItem
    Friend WithEvents _dockSite4 As DevComponents.DotNetBar.DockSite
    Friend WithEvents _grantToolButton As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents _photoToolButton As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents _planToolButton As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents _employeesToolButton As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents _applicantsToolButton As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents _fileEmployeesItem As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents _homeToolButton As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents _reportsButton As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents _groupsButton As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents _listsButton As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents _manageItem As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents _permitItem As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents _toolsMenu As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents _annualToolItem As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents _contentsItem As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents _indexItem As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents _securityItem As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents _imageList As System.Windows.Forms.ImageList
    Friend WithEvents _buttonItem18 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents _buttonItem19 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents _buttonItem21 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents _ribbonTabGroup As DevComponents.DotNetBar.RibbonTabItemGroup

#End Region
#Region "Licensing"

    ''' <summary>
    ''' This holds the licence granted in New for the life of the form. Dispose releases it. It
    ''' stays Nothing if validation failed, but in that case End has already stopped the
    ''' application.
    ''' </summary>
    Private _license As License

    ''' <summary>
    ''' InitializeComponent runs before the licence check, so the controls already exist when
    ''' Validate is given this instance. If the order is swapped, Validate runs against a form with
    ''' no controls.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        ' Any exception here, from InitializeComponent or from the licence check, reaches the
        ' Catch, whose End stops the whole application at once with no message. A designer error
        ' therefore looks the same to the user as a failed licence. Nothing after the failing line
        ' runs, so _license may stay Nothing.
        Try
            InitializeComponent()
            ' Validate looks up the provider named in the LicenseProvider attribute on this class
            ' and throws if it grants no licence. A result that is not the expected License type
            ' fails the CType with an exception. Both cases land in the Catch below.
            _license = CType(System.ComponentModel.LicenseManager.Validate(GetType(MainForm), Me), License)
            ' GetCallingAssembly gives the assembly whose code called this constructor, not this
            ' assembly. If the JIT inlines the constructor into its caller, a different assembly
            ' can be reported, so the frame it sees matters.
            _license.CallingAssembly = Reflection.Assembly.GetCallingAssembly
            ' This is the assembly that contains MainForm, which is the one the licence is being
            ' checked for.
            _license.LicensedAssembly = Reflection.Assembly.GetExecutingAssembly()

        Catch ex As Exception
            End
        End Try
    End Sub

    ''' <summary>
    ''' With DebuggerNonUserCode, the debugger steps over this method and does not stop inside it.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed members are released only when called with disposing True. On the finalizer path
        ' (False) they are left alone, because they may already have been finalized.
        If disposing Then
            ' This container holds designer-created components that have no parent control.
            ' Disposing it releases them, such as image lists, tooltips and the bar manager if
            ' registered there.
            If Not (_components Is Nothing) Then
                _components.Dispose()
            End If
            ' The licence is released together with the form. Setting the field to Nothing makes a
            ' second Dispose call skip it instead of disposing it twice.
            If _license IsNot Nothing Then
                _license.Dispose()
                _license = Nothing
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

#End Region
    ''' <summary>
    ''' Because this is Shared, there is one mutex per process, shared by every MainForm instance
    ''' and not released when a form is disposed.
    ''' </summary>
    Private Shared _singleInstanceMutex As Mutex

End Class
