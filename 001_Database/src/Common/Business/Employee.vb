' Holds one employee record as a serializable business object: plain column values, parent objects
' that load on first read, and child lists that are fetched again on every read, all through
' Database facade classes. The scalar fields are filled by one of three constructors (defaults,
' explicit arguments, or a Schema.EmployeeRow) and then change only through plain property
' setters. Each parent property calls its LazyLoad method while its cache is Nothing, and that
' method queries only when the matching ID field is positive. Each child property and Order method
' queries by [EmployeeID] and stores the result in a proxy list, which the RemoveAll and UpdateAll
' methods then walk. Save, Delete and Update do no database work for the employee itself; they
' only raise events for a subscriber to handle.
Imports System.Text.RegularExpressions

Namespace Common.Business
    ''' <summary>The object class for the Employee object.</summary>
    <Serializable()> _
    Public Class Employee

#Region " Class Member Declarations "
        ''' <summary>
        ''' Starts at -1, so a default-constructed object carries an ID that a stored row is
        ''' unlikely to have. Its child getters and Order methods then build the filter
        ''' "[EmployeeID]=-1".
        ''' </summary>
        Private m_EmployeeID As Integer = -1
        ''' <summary>
        ''' String fields start as "--" rather than Nothing, so ToString on a default object does
        ''' not fail. The explicit and row constructors overwrite these values with whatever they
        ''' receive, including Nothing.
        ''' </summary>
        Private m_Address1 As String = "--"
        Private m_Address2 As String = "--"
        Private m_Address3 As String = "--"
        ''' <summary>
        ''' Birth, hire and review dates start at a fixed date. DateStamp, PositionDate and
        ''' SeparationDate below start at Now, which is read separately each time an instance is
        ''' created.
        ''' </summary>
        Private m_BirthDate As Date = #1/1/2007#
        Private m_BonusPercent As Integer = 0
        Private m_CellPhone As String = "--"
        ''' <summary>
        ''' An ID of 0 means "no parent" to the lazy loaders, because each of them queries only when
        ''' its ID is greater than zero. So a default object makes no database call for City, Code,
        ''' Department and the other lookups that start at 0.
        ''' </summary>
        Private m_CityID As Integer = 0
        Private m_CodeID As Integer = 0
        Private m_Comments As String = "--"
        Private m_DateStamp As Date = Now
        Private m_Degrees As String = "--"
        Private m_DepartmentID As Integer = 0
        Private m_DistrictID As Integer = 0
        Private m_Email1 As String = "--"
        Private m_Email2 As String = "--"
        Private m_Exemptions As Integer = 0
        Private m_FaxPhone As String = "--"
        Private m_FirstName As String = "--"
        ''' <summary>
        ''' GenderTypeID starts at 1, not 0. Reading GenderType on a default-constructed object
        ''' therefore does query the database for ID 1, unlike the lookups that start at 0.
        ''' </summary>
        Private m_GenderTypeID As Integer = 1
        Private m_HireDate As Date = #1/1/2007#
        Private m_HomePhone As String = "--"
        Private m_IsHourly As Boolean = False
        Private m_IsRehirable As Boolean = False
        Private m_LaborerID As Integer = 0
        Private m_Languages As String = "--"
        Private m_LastName As String = "--"
        Private m_LocationID As Integer = 0
        Private m_MiddleName As String = "--"
        Private m_MobilityTypeID As Integer = 0
        Private m_Name As String = "--"
        Private m_Number As String = "--"
        Private m_OfficePhone As String = "--"
        Private m_PlanID As Integer = 0
        Private m_PositionDate As Date = Now
        Private m_PositionID As Integer = 0
        Private m_ReferenceID As Integer = 0
        Private m_ReviewDate As Date = #1/1/2007#
        Private m_Salary As Double = 0
        Private m_SeparationDate As Date = Now
        Private m_StatusID As Integer = 0
        ''' <summary>
        ''' Holds the ID of another Employee row. LazyLoadSupervisor queries the [EmployeeID] column
        ''' with this value, and at 0 it makes no query and Supervisor stays Nothing.
        ''' </summary>
        Private m_SupervisorEmployeeID As Integer = 0
        Private m_TaxNumber As String = "--"
        ''' <summary>
        ''' VeteranTypeID also starts at 1, so VeteranType is looked up even on an object that has
        ''' never been filled.
        ''' </summary>
        Private m_VeteranTypeID As Integer = 1
        ''' <summary>
        ''' This ID is resolved against the same Status table as StatusID, but through its own cache
        ''' m_W4.
        ''' </summary>
        Private m_W4StatusID As Integer = 0
        Private m_ZipCode As String = "--"

        ' Member variables for immediate parent relationships
        Private m_City As City
        ''' <summary>
        ''' Each parent cache, like m_City above, starts as Nothing. Its property fills it on first
        ''' read and keeps that object until the setter replaces it; changing the matching ID field
        ''' does not clear it.
        ''' </summary>
        Private m_Code As Code
        Private m_Department As Department
        Private m_District As District
        Private m_GenderType As GenderType
        Private m_Laborer As Laborer
        Private m_Location As Location
        Private m_MobilityType As MobilityType
        Private m_Plan As Plan
        Private m_Position As Position
        Private m_Reference As Reference
        Private m_Status As Status
        Private m_VeteranType As VeteranType
        ''' <summary>
        ''' Holds a second Employee instance. A chain of supervisors is fetched one level per
        ''' Supervisor read, never all at once.
        ''' </summary>
        Private m_Supervisor As Employee
        ''' <summary>
        ''' Has the same type as m_Status but is cached separately and is keyed by W4StatusID
        ''' instead of StatusID.
        ''' </summary>
        Private m_W4 As Status

        ' Member variables for child proxy lists
        Private m_DayProxy As List(Of Day) = Nothing
        ''' <summary>
        ''' The proxy lists, like m_DayProxy above, start as Nothing here, and every constructor
        ''' replaces them with empty lists. They hold whatever child list was last fetched or
        ''' assigned, and the RemoveAll and UpdateAll methods act on exactly that content.
        ''' </summary>
        Private m_AccrualProxy As List(Of Accrual) = Nothing
        Private m_AnnualProxy As List(Of Annual) = Nothing
        Private m_DocumentProxy As List(Of Document) = Nothing
        Private m_GrantProxy As List(Of Grant) = Nothing
        Private m_PhotoProxy As List(Of Photo) = Nothing
        Private m_ReviewProxy As List(Of Review) = Nothing
        Private m_SuccessionProxy As List(Of Succession) = Nothing
        Private m_TargetProxy As List(Of Target) = Nothing
        Private m_WageProxy As List(Of Wage) = Nothing

        ''' <summary>Default Constructor</summary>
        Public Sub New()
            ' Initialize
            InitializeClass()

            ' Initialize Proxies
            m_DayProxy = New List(Of Day)
            ' The default constructor calls InitializeClass, which has an empty body, and then
            ' gives every proxy an empty list. Until a child list is loaded, the bulk Remove and
            ' Update methods therefore loop over nothing instead of failing on Nothing.
            m_AccrualProxy = New List(Of Accrual)
            m_AnnualProxy = New List(Of Annual)
            m_DocumentProxy = New List(Of Document)
            m_GrantProxy = New List(Of Grant)
            m_PhotoProxy = New List(Of Photo)
            m_ReviewProxy = New List(Of Review)
            m_SuccessionProxy = New List(Of Succession)
            m_TargetProxy = New List(Of Target)
            m_WageProxy = New List(Of Wage)
        End Sub

        ''' <summary>Custom Constructor</summary>
        Public Sub New(ByVal EmployeeID As Integer, ByVal Address1 As String, ByVal Address2 As String, ByVal Address3 As String, ByVal BirthDate As Date, ByVal BonusPercent As Integer, ByVal CellPhone As String, ByVal CityID As Integer, ByVal CodeID As Integer, ByVal Comments As String, ByVal DateStamp As Date, ByVal Degrees As String, ByVal DepartmentID As Integer, ByVal DistrictID As Integer, ByVal Email1 As String, ByVal Email2 As String, ByVal Exemptions As Integer, ByVal FaxPhone As String, ByVal FirstName As String, ByVal GenderTypeID As Integer, ByVal HireDate As Date, ByVal HomePhone As String, ByVal IsHourly As Boolean, ByVal IsRehirable As Boolean, ByVal LaborerID As Integer, ByVal Languages As String, ByVal LastName As String, ByVal LocationID As Integer, ByVal MiddleName As String, ByVal MobilityTypeID As Integer, ByVal Name As String, ByVal Number As String, ByVal OfficePhone As String, ByVal PlanID As Integer, ByVal PositionDate As Date, ByVal PositionID As Integer, ByVal ReferenceID As Integer, ByVal ReviewDate As Date, ByVal Salary As Double, ByVal SeparationDate As Date, ByVal StatusID As Integer, ByVal SupervisorEmployeeID As Integer, ByVal TaxNumber As String, ByVal VeteranTypeID As Integer, ByVal W4StatusID As Integer, ByVal ZipCode As String)
            ' Every argument is copied into its field with no checks. Nothing strings, zero or
            ' negative IDs and any dates are stored as given, and InitializeClass is not called.
            ' For example, CityID 0 here means a later City read returns Nothing without querying.
            m_EmployeeID = EmployeeID
            m_Address1 = Address1
            m_Address2 = Address2
            m_Address3 = Address3
            m_BirthDate = BirthDate
            m_BonusPercent = BonusPercent
            m_CellPhone = CellPhone
            m_CityID = CityID
            m_CodeID = CodeID
            m_Comments = Comments
            m_DateStamp = DateStamp
            m_Degrees = Degrees
            m_DepartmentID = DepartmentID
            m_DistrictID = DistrictID
            m_Email1 = Email1
            m_Email2 = Email2
            m_Exemptions = Exemptions
            m_FaxPhone = FaxPhone
            m_FirstName = FirstName
            m_GenderTypeID = GenderTypeID
            m_HireDate = HireDate
            m_HomePhone = HomePhone
            m_IsHourly = IsHourly
            m_IsRehirable = IsRehirable
            m_LaborerID = LaborerID
            m_Languages = Languages
            m_LastName = LastName
            m_LocationID = LocationID
            m_MiddleName = MiddleName
            m_MobilityTypeID = MobilityTypeID
            m_Name = Name
            m_Number = Number
            m_OfficePhone = OfficePhone
            m_PlanID = PlanID
            m_PositionDate = PositionDate
            m_PositionID = PositionID
            m_ReferenceID = ReferenceID
            m_ReviewDate = ReviewDate
            m_Salary = Salary
            m_SeparationDate = SeparationDate
            m_StatusID = StatusID
            ' Nothing stops SupervisorEmployeeID from equalling EmployeeID. In that case
            ' Supervisor later loads a separate object for the same row.
            m_SupervisorEmployeeID = SupervisorEmployeeID
            m_TaxNumber = TaxNumber
            m_VeteranTypeID = VeteranTypeID
            m_W4StatusID = W4StatusID
            m_ZipCode = ZipCode

            ' Initialize Proxies
            m_DayProxy = New List(Of Day)
            ' As in the default constructor, the empty proxies are created after the fields, so
            ' the bulk child operations always have a list to walk.
            m_AccrualProxy = New List(Of Accrual)
            m_AnnualProxy = New List(Of Annual)
            m_DocumentProxy = New List(Of Document)
            m_GrantProxy = New List(Of Grant)
            m_PhotoProxy = New List(Of Photo)
            m_ReviewProxy = New List(Of Review)
            m_SuccessionProxy = New List(Of Succession)
            m_TargetProxy = New List(Of Target)
            m_WageProxy = New List(Of Wage)
        End Sub

        ''' <summary>Row Constructor</summary>
        Public Sub New(ByVal row As Schema.EmployeeRow)
            ' Each column of the Schema.EmployeeRow is read through its row property and copied
            ' into the matching field. The parent caches are left untouched, so every parent is
            ' fetched on demand from the IDs copied here.
            m_EmployeeID = row.EmployeeID
            m_Address1 = row.Address1
            m_Address2 = row.Address2
            m_Address3 = row.Address3
            m_BirthDate = row.BirthDate
            m_BonusPercent = row.BonusPercent
            m_CellPhone = row.CellPhone
            m_CityID = row.CityID
            m_CodeID = row.CodeID
            m_Comments = row.Comments
            m_DateStamp = row.DateStamp
            m_Degrees = row.Degrees
            m_DepartmentID = row.DepartmentID
            m_DistrictID = row.DistrictID
            m_Email1 = row.Email1
            m_Email2 = row.Email2
            m_Exemptions = row.Exemptions
            m_FaxPhone = row.FaxPhone
            m_FirstName = row.FirstName
            m_GenderTypeID = row.GenderTypeID
            m_HireDate = row.HireDate
            m_HomePhone = row.HomePhone
            m_IsHourly = row.IsHourly
            m_IsRehirable = row.IsRehirable
            m_LaborerID = row.LaborerID
            m_Languages = row.Languages
            m_LastName = row.LastName
            m_LocationID = row.LocationID
            m_MiddleName = row.MiddleName
            m_MobilityTypeID = row.MobilityTypeID
            m_Name = row.Name
            m_Number = row.Number
            m_OfficePhone = row.OfficePhone
            m_PlanID = row.PlanID
            m_PositionDate = row.PositionDate
            m_PositionID = row.PositionID
            m_ReferenceID = row.ReferenceID
            m_ReviewDate = row.ReviewDate
            m_Salary = row.Salary
            m_SeparationDate = row.SeparationDate
            m_StatusID = row.StatusID
            m_SupervisorEmployeeID = row.SupervisorEmployeeID
            m_TaxNumber = row.TaxNumber
            m_VeteranTypeID = row.VeteranTypeID
            m_W4StatusID = row.W4StatusID
            m_ZipCode = row.ZipCode

            ' Initialize Proxies
            m_DayProxy = New List(Of Day)
            ' The proxies are not filled from the row; children are loaded only when a child
            ' property or an Order method runs.
            m_AccrualProxy = New List(Of Accrual)
            m_AnnualProxy = New List(Of Annual)
            m_DocumentProxy = New List(Of Document)
            m_GrantProxy = New List(Of Grant)
            m_PhotoProxy = New List(Of Photo)
            m_ReviewProxy = New List(Of Review)
            m_SuccessionProxy = New List(Of Succession)
            m_TargetProxy = New List(Of Target)
            m_WageProxy = New List(Of Wage)
        End Sub
#End Region

#Region " Class Property Declarations "
        '''<summary>EmployeeID Property</summary>
        Public Property [EmployeeID]() As Integer
            Get
                Return m_EmployeeID
            End Get
            Set(ByVal Value As Integer)
                ' Changing EmployeeID redirects later child queries, which filter on this field.
                ' It does not empty the proxy lists already loaded for the previous ID.
                m_EmployeeID = Value
            End Set
        End Property

        '''<summary>Address1 Property</summary>
        Public Property [Address1]() As String
            Get
                Return m_Address1
            End Get
            Set(ByVal Value As String)
                m_Address1 = Value
            End Set
        End Property

        '''<summary>Address2 Property</summary>
        Public Property [Address2]() As String
            Get
                Return m_Address2
            End Get
            Set(ByVal Value As String)
                m_Address2 = Value
            End Set
        End Property

        '''<summary>Address3 Property</summary>
        Public Property [Address3]() As String
            Get
                Return m_Address3
            End Get
            Set(ByVal Value As String)
                m_Address3 = Value
            End Set
        End Property

        '''<summary>BirthDate Property</summary>
        Public Property [BirthDate]() As Date
            Get
                Return m_BirthDate
            End Get
            Set(ByVal Value As Date)
                m_BirthDate = Value
            End Set
        End Property

        '''<summary>BonusPercent Property</summary>
        Public Property [BonusPercent]() As Integer
            Get
                Return m_BonusPercent
            End Get
            Set(ByVal Value As Integer)
                ' No range is enforced here or in the other numeric setters, so negative values
                ' are stored as given.
                m_BonusPercent = Value
            End Set
        End Property

        '''<summary>CellPhone Property</summary>
        Public Property [CellPhone]() As String
            Get
                Return m_CellPhone
            End Get
            Set(ByVal Value As String)
                m_CellPhone = Value
            End Set
        End Property

        '''<summary>CityID Property</summary>
        Public Property [CityID]() As Integer
            Get
                Return m_CityID
            End Get
            Set(ByVal Value As Integer)
                ' Setting CityID does not clear m_City. If City was already read, the old object
                ' stays cached until City is assigned Nothing or a new City.
                m_CityID = Value
            End Set
        End Property

        '''<summary>CodeID Property</summary>
        Public Property [CodeID]() As Integer
            Get
                Return m_CodeID
            End Get
            Set(ByVal Value As Integer)
                m_CodeID = Value
            End Set
        End Property

        '''<summary>Comments Property</summary>
        Public Property [Comments]() As String
            Get
                Return m_Comments
            End Get
            Set(ByVal Value As String)
                m_Comments = Value
            End Set
        End Property

        '''<summary>DateStamp Property</summary>
        Public Property [DateStamp]() As Date
            Get
                Return m_DateStamp
            End Get
            Set(ByVal Value As Date)
                m_DateStamp = Value
            End Set
        End Property

        '''<summary>Degrees Property</summary>
        Public Property [Degrees]() As String
            Get
                Return m_Degrees
            End Get
            Set(ByVal Value As String)
                m_Degrees = Value
            End Set
        End Property

        '''<summary>DepartmentID Property</summary>
        Public Property [DepartmentID]() As Integer
            Get
                Return m_DepartmentID
            End Get
            Set(ByVal Value As Integer)
                m_DepartmentID = Value
            End Set
        End Property

        '''<summary>DistrictID Property</summary>
        Public Property [DistrictID]() As Integer
            Get
                Return m_DistrictID
            End Get
            Set(ByVal Value As Integer)
                m_DistrictID = Value
            End Set
        End Property

        '''<summary>Email1 Property</summary>
        Public Property [Email1]() As String
            Get
                Return m_Email1
            End Get
            Set(ByVal Value As String)
                m_Email1 = Value
            End Set
        End Property

        '''<summary>Email2 Property</summary>
        Public Property [Email2]() As String
            Get
                Return m_Email2
            End Get
            Set(ByVal Value As String)
                m_Email2 = Value
            End Set
        End Property

        '''<summary>Exemptions Property</summary>
        Public Property [Exemptions]() As Integer
            Get
                Return m_Exemptions
            End Get
            Set(ByVal Value As Integer)
                m_Exemptions = Value
            End Set
        End Property

        '''<summary>FaxPhone Property</summary>
        Public Property [FaxPhone]() As String
            Get
                Return m_FaxPhone
            End Get
            Set(ByVal Value As String)
                m_FaxPhone = Value
            End Set
        End Property

        '''<summary>FirstName Property</summary>
        Public Property [FirstName]() As String
            Get
                Return m_FirstName
            End Get
            Set(ByVal Value As String)
                m_FirstName = Value
            End Set
        End Property

        '''<summary>GenderTypeID Property</summary>
        Public Property [GenderTypeID]() As Integer
            Get
                Return m_GenderTypeID
            End Get
            Set(ByVal Value As Integer)
                ' Setting this to 0 or less after GenderType was read keeps the cached object;
                ' setting it before the first read makes GenderType return Nothing without a
                ' query.
                m_GenderTypeID = Value
            End Set
        End Property

        '''<summary>HireDate Property</summary>
        Public Property [HireDate]() As Date
            Get
                Return m_HireDate
            End Get
            Set(ByVal Value As Date)
                m_HireDate = Value
            End Set
        End Property

        '''<summary>HomePhone Property</summary>
        Public Property [HomePhone]() As String
            Get
                Return m_HomePhone
            End Get
            Set(ByVal Value As String)
                m_HomePhone = Value
            End Set
        End Property

        '''<summary>IsHourly Property</summary>
        Public Property [IsHourly]() As Boolean
            Get
                Return m_IsHourly
            End Get
            Set(ByVal Value As Boolean)
                m_IsHourly = Value
            End Set
        End Property

        '''<summary>IsRehirable Property</summary>
        Public Property [IsRehirable]() As Boolean
            Get
                Return m_IsRehirable
            End Get
            Set(ByVal Value As Boolean)
                m_IsRehirable = Value
            End Set
        End Property

        '''<summary>LaborerID Property</summary>
        Public Property [LaborerID]() As Integer
            Get
                Return m_LaborerID
            End Get
            Set(ByVal Value As Integer)
                m_LaborerID = Value
            End Set
        End Property

        '''<summary>Languages Property</summary>
        Public Property [Languages]() As String
            Get
                Return m_Languages
            End Get
            Set(ByVal Value As String)
                m_Languages = Value
            End Set
        End Property

        '''<summary>LastName Property</summary>
        Public Property [LastName]() As String
            Get
                Return m_LastName
            End Get
            Set(ByVal Value As String)
                m_LastName = Value
            End Set
        End Property

        '''<summary>LocationID Property</summary>
        Public Property [LocationID]() As Integer
            Get
                Return m_LocationID
            End Get
            Set(ByVal Value As Integer)
                m_LocationID = Value
            End Set
        End Property

        '''<summary>MiddleName Property</summary>
        Public Property [MiddleName]() As String
            Get
                Return m_MiddleName
            End Get
            Set(ByVal Value As String)
                m_MiddleName = Value
            End Set
        End Property

        '''<summary>MobilityTypeID Property</summary>
        Public Property [MobilityTypeID]() As Integer
            Get
                Return m_MobilityTypeID
            End Get
            Set(ByVal Value As Integer)
                m_MobilityTypeID = Value
            End Set
        End Property

        '''<summary>Name Property</summary>
        Public Property [Name]() As String
            Get
                Return m_Name
            End Get
            Set(ByVal Value As String)
                m_Name = Value
            End Set
        End Property

        '''<summary>Number Property</summary>
        Public Property [Number]() As String
            Get
                Return m_Number
            End Get
            Set(ByVal Value As String)
                m_Number = Value
            End Set
        End Property

        '''<summary>OfficePhone Property</summary>
        Public Property [OfficePhone]() As String
            Get
                Return m_OfficePhone
            End Get
            Set(ByVal Value As String)
                m_OfficePhone = Value
            End Set
        End Property

        '''<summary>PlanID Property</summary>
        Public Property [PlanID]() As Integer
            Get
                Return m_PlanID
            End Get
            Set(ByVal Value As Integer)
                m_PlanID = Value
            End Set
        End Property

        '''<summary>PositionDate Property</summary>
        Public Property [PositionDate]() As Date
            Get
                Return m_PositionDate
            End Get
            Set(ByVal Value As Date)
                m_PositionDate = Value
            End Set
        End Property

        '''<summary>PositionID Property</summary>
        Public Property [PositionID]() As Integer
            Get
                Return m_PositionID
            End Get
            Set(ByVal Value As Integer)
                m_PositionID = Value
            End Set
        End Property

        '''<summary>ReferenceID Property</summary>
        Public Property [ReferenceID]() As Integer
            Get
                Return m_ReferenceID
            End Get
            Set(ByVal Value As Integer)
                m_ReferenceID = Value
            End Set
        End Property

        '''<summary>ReviewDate Property</summary>
        Public Property [ReviewDate]() As Date
            Get
                Return m_ReviewDate
            End Get
            Set(ByVal Value As Date)
                m_ReviewDate = Value
            End Set
        End Property

        '''<summary>Salary Property</summary>
        Public Property [Salary]() As Double
            Get
                Return m_Salary
            End Get
            Set(ByVal Value As Double)
                ' Salary is a Double, so ToString renders it with the current culture's number
                ' format.
                m_Salary = Value
            End Set
        End Property

        '''<summary>SeparationDate Property</summary>
        Public Property [SeparationDate]() As Date
            Get
                Return m_SeparationDate
            End Get
            Set(ByVal Value As Date)
                m_SeparationDate = Value
            End Set
        End Property

        '''<summary>StatusID Property</summary>
        Public Property [StatusID]() As Integer
            Get
                Return m_StatusID
            End Get
            Set(ByVal Value As Integer)
                m_StatusID = Value
            End Set
        End Property

        '''<summary>SupervisorEmployeeID Property</summary>
        Public Property [SupervisorEmployeeID]() As Integer
            Get
                Return m_SupervisorEmployeeID
            End Get
            Set(ByVal Value As Integer)
                ' Changing SupervisorEmployeeID leaves an already loaded Supervisor in place until
                ' Supervisor is assigned Nothing.
                m_SupervisorEmployeeID = Value
            End Set
        End Property

        '''<summary>TaxNumber Property</summary>
        Public Property [TaxNumber]() As String
            Get
                Return m_TaxNumber
            End Get
            Set(ByVal Value As String)
                m_TaxNumber = Value
            End Set
        End Property

        '''<summary>VeteranTypeID Property</summary>
        Public Property [VeteranTypeID]() As Integer
            Get
                Return m_VeteranTypeID
            End Get
            Set(ByVal Value As Integer)
                m_VeteranTypeID = Value
            End Set
        End Property

        '''<summary>W4StatusID Property</summary>
        Public Property [W4StatusID]() As Integer
            Get
                Return m_W4StatusID
            End Get
            Set(ByVal Value As Integer)
                ' Changes here reach W4 only if m_W4 is still Nothing, because LazyLoadW4 runs
                ' only then.
                m_W4StatusID = Value
            End Set
        End Property

        '''<summary>ZipCode Property</summary>
        Public Property [ZipCode]() As String
            Get
                Return m_ZipCode
            End Get
            Set(ByVal Value As String)
                m_ZipCode = Value
            End Set
        End Property

        ' "Parent" Object Lookups (as Virtual Properties)
        Public Property City() As City
            Get
                ' A Nothing cache makes every read call LazyLoadCity. When CityID is 0 or less,
                ' the result is Nothing with no query. When CityID is positive but no City row
                ' matches, the result is also Nothing, and every later read runs the query again.
                If m_City Is Nothing Then
                    LazyLoadCity()
                End If
                Return m_City
            End Get
            Set(ByVal Value As City)
                ' Assigning a City leaves CityID unchanged, and ToString reports only CityID.
                ' Assigning Nothing makes the next read reload from CityID.
                m_City = Value
            End Set
        End Property

        Public Property Code() As Code
            Get
                ' Follows the same pattern as City: the object is cached after the first
                ' successful load, and the query is keyed by CodeID.
                If m_Code Is Nothing Then
                    LazyLoadCode()
                End If
                Return m_Code
            End Get
            Set(ByVal Value As Code)
                m_Code = Value
            End Set
        End Property

        Public Property Department() As Department
            Get
                ' The Department object is loaded once per instance; later reads return the cached
                ' object even if the row changes in the database.
                If m_Department Is Nothing Then
                    LazyLoadDepartment()
                End If
                Return m_Department
            End Get
            Set(ByVal Value As Department)
                m_Department = Value
            End Set
        End Property

        Public Property District() As District
            Get
                If m_District Is Nothing Then
                    LazyLoadDistrict()
                End If
                Return m_District
            End Get
            Set(ByVal Value As District)
                m_District = Value
            End Set
        End Property

        Public Property GenderType() As GenderType
            Get
                If m_GenderType Is Nothing Then
                    ' Because GenderTypeID defaults to 1, this getter queries the database on its
                    ' first read even for a blank employee.
                    LazyLoadGenderType()
                End If
                Return m_GenderType
            End Get
            Set(ByVal Value As GenderType)
                m_GenderType = Value
            End Set
        End Property

        Public Property Laborer() As Laborer
            Get
                If m_Laborer Is Nothing Then
                    ' Stays Nothing without a query while LaborerID is 0, which is its default.
                    LazyLoadLaborer()
                End If
                Return m_Laborer
            End Get
            Set(ByVal Value As Laborer)
                m_Laborer = Value
            End Set
        End Property

        Public Property Location() As Location
            Get
                If m_Location Is Nothing Then
                    LazyLoadLocation()
                End If
                Return m_Location
            End Get
            Set(ByVal Value As Location)
                m_Location = Value
            End Set
        End Property

        Public Property MobilityType() As MobilityType
            Get
                If m_MobilityType Is Nothing Then
                    LazyLoadMobilityType()
                End If
                Return m_MobilityType
            End Get
            Set(ByVal Value As MobilityType)
                m_MobilityType = Value
            End Set
        End Property

        Public Property Plan() As Plan
            Get
                If m_Plan Is Nothing Then
                    LazyLoadPlan()
                End If
                Return m_Plan
            End Get
            Set(ByVal Value As Plan)
                m_Plan = Value
            End Set
        End Property

        Public Property Position() As Position
            Get
                If m_Position Is Nothing Then
                    ' Position is resolved from PositionID only; PositionDate plays no part in the
                    ' lookup.
                    LazyLoadPosition()
                End If
                Return m_Position
            End Get
            Set(ByVal Value As Position)
                m_Position = Value
            End Set
        End Property

        Public Property Reference() As Reference
            Get
                If m_Reference Is Nothing Then
                    LazyLoadReference()
                End If
                Return m_Reference
            End Get
            Set(ByVal Value As Reference)
                m_Reference = Value
            End Set
        End Property

        Public Property Status() As Status
            Get
                If m_Status Is Nothing Then
                    ' Status and W4 read the same table but are cached independently, so loading
                    ' one never fills the other.
                    LazyLoadStatus()
                End If
                Return m_Status
            End Get
            Set(ByVal Value As Status)
                m_Status = Value
            End Set
        End Property

        Public Property VeteranType() As VeteranType
            Get
                If m_VeteranType Is Nothing Then
                    ' Queries VeteranTypeFacade even for default objects, because VeteranTypeID
                    ' starts at 1.
                    LazyLoadVeteranType()
                End If
                Return m_VeteranType
            End Get
            Set(ByVal Value As VeteranType)
                m_VeteranType = Value
            End Set
        End Property

        Public Property Supervisor() As Employee
            Get
                If m_Supervisor Is Nothing Then
                    ' The Employee returned is a full object whose own Supervisor loads only when
                    ' read, so walking up the chain costs one query per level.
                    LazyLoadSupervisor()
                End If
                Return m_Supervisor
            End Get
            Set(ByVal Value As Employee)
                ' Assigning a supervisor object does not update SupervisorEmployeeID, so the two
                ' can differ until one is set to match.
                m_Supervisor = Value
            End Set
        End Property

        Public Property W4() As Status
            Get
                If m_W4 Is Nothing Then
                    ' Returns Nothing without a query while W4StatusID is 0, its default.
                    LazyLoadW4()
                End If
                Return m_W4
            End Get
            Set(ByVal Value As Status)
                m_W4 = Value
            End Set
        End Property


        ' "Child" Object Collections (as Virtual Properties)
        Public Property Days() As List(Of Day)
            Get
                ' Unlike the parent lookups, this getter does not cache. Every read creates a
                ' DayFacade, queries with the current EmployeeID and replaces m_DayProxy,
                ' discarding any list assigned through the setter or loaded by OrderDaysBy.
                ' Example: EmployeeID 42 gives the filter "[EmployeeID]=42".
                Dim p As New Database.DayFacade
                Dim where_clause As String = "[EmployeeID]=" & m_EmployeeID.ToString
                m_DayProxy = p.GetDayListWhere(where_clause)
                Return m_DayProxy
            End Get
            Set(ByVal Value As List(Of Day))
                ' An assigned list matters only to RemoveAllDays and UpdateAllDays; the next Days
                ' read overwrites it.
                m_DayProxy = Value
            End Set
        End Property

        Public Property Accruals() As List(Of Accrual)
            Get
                ' Follows the same pattern as Days. Reading Accruals twice costs two queries, so a
                ' caller that loops over it should keep the returned list.
                Dim p As New Database.AccrualFacade
                Dim where_clause As String = "[EmployeeID]=" & m_EmployeeID.ToString
                m_AccrualProxy = p.GetAccrualListWhere(where_clause)
                Return m_AccrualProxy
            End Get
            Set(ByVal Value As List(Of Accrual))
                ' Lets a caller choose which accruals RemoveAllAccruals and UpdateAllAccruals act
                ' on, as long as Accruals is not read in between.
                m_AccrualProxy = Value
            End Set
        End Property

        Public Property Annuals() As List(Of Annual)
            Get
                Dim p As New Database.AnnualFacade
                Dim where_clause As String = "[EmployeeID]=" & m_EmployeeID.ToString
                m_AnnualProxy = p.GetAnnualListWhere(where_clause)
                Return m_AnnualProxy
            End Get
            Set(ByVal Value As List(Of Annual))
                m_AnnualProxy = Value
            End Set
        End Property

        Public Property Documents() As List(Of Document)
            Get
                Dim p As New Database.DocumentFacade
                Dim where_clause As String = "[EmployeeID]=" & m_EmployeeID.ToString
                ' The returned list is the proxy object itself, so edits to its items are what
                ' UpdateAllDocuments later saves.
                m_DocumentProxy = p.GetDocumentListWhere(where_clause)
                Return m_DocumentProxy
            End Get
            Set(ByVal Value As List(Of Document))
                m_DocumentProxy = Value
            End Set
        End Property

        Public Property Grants() As List(Of Grant)
            Get
                Dim p As New Database.GrantFacade
                Dim where_clause As String = "[EmployeeID]=" & m_EmployeeID.ToString
                ' Each read builds a fresh GrantFacade; no facade is kept between calls.
                m_GrantProxy = p.GetGrantListWhere(where_clause)
                Return m_GrantProxy
            End Get
            Set(ByVal Value As List(Of Grant))
                m_GrantProxy = Value
            End Set
        End Property

        Public Property Photos() As List(Of Photo)
            Get
                Dim p As New Database.PhotoFacade
                Dim where_clause As String = "[EmployeeID]=" & m_EmployeeID.ToString
                ' Photos are reloaded in full on every read. Callers that only need a count still
                ' pay for the whole list.
                m_PhotoProxy = p.GetPhotoListWhere(where_clause)
                Return m_PhotoProxy
            End Get
            Set(ByVal Value As List(Of Photo))
                m_PhotoProxy = Value
            End Set
        End Property

        Public Property Reviews() As List(Of Review)
            Get
                Dim p As New Database.ReviewFacade
                Dim where_clause As String = "[EmployeeID]=" & m_EmployeeID.ToString
                ' The filter text is built from an Integer, so it holds only digits and an
                ' optional minus sign before it reaches the facade.
                m_ReviewProxy = p.GetReviewListWhere(where_clause)
                Return m_ReviewProxy
            End Get
            Set(ByVal Value As List(Of Review))
                m_ReviewProxy = Value
            End Set
        End Property

        Public Property Successions() As List(Of Succession)
            Get
                Dim p As New Database.SuccessionFacade
                Dim where_clause As String = "[EmployeeID]=" & m_EmployeeID.ToString
                ' Replaces m_SuccessionProxy, so a list loaded earlier with OrderSuccessionsBy
                ' loses its ordering once this is read.
                m_SuccessionProxy = p.GetSuccessionListWhere(where_clause)
                Return m_SuccessionProxy
            End Get
            Set(ByVal Value As List(Of Succession))
                m_SuccessionProxy = Value
            End Set
        End Property

        Public Property Targets() As List(Of Target)
            Get
                Dim p As New Database.TargetFacade
                Dim where_clause As String = "[EmployeeID]=" & m_EmployeeID.ToString
                ' Returns whatever GetTargetListWhere gives back. If that is Nothing, the proxy
                ' becomes Nothing as well.
                m_TargetProxy = p.GetTargetListWhere(where_clause)
                Return m_TargetProxy
            End Get
            Set(ByVal Value As List(Of Target))
                m_TargetProxy = Value
            End Set
        End Property

        Public Property Wages() As List(Of Wage)
            Get
                Dim p As New Database.WageFacade
                Dim where_clause As String = "[EmployeeID]=" & m_EmployeeID.ToString
                ' Same fetch-and-replace pattern; with the default EmployeeID of -1 the query asks
                ' for wages of ID -1.
                m_WageProxy = p.GetWageListWhere(where_clause)
                Return m_WageProxy
            End Get
            Set(ByVal Value As List(Of Wage))
                m_WageProxy = Value
            End Set
        End Property

#End Region

#Region " Events and Event Handlers "
        ''' <summary>
        ''' These three events are the only way the employee row itself is persisted. Save, Delete
        ''' and Update raise them with an EmployeeEventArgs that wraps Me, and if nothing has
        ''' subscribed, RaiseEvent does nothing.
        ''' </summary>
        Public Event Create As EmployeeEventHandler
        Public Event Remove As EmployeeEventHandler
        Public Event Edit As EmployeeEventHandler
#End Region

#Region " Class Methods "

        ''' <summary>
        ''' Has an empty body and is called only from the default constructor.
        ''' </summary>
        Private Sub InitializeClass()
            ' Nothing to do here.
        End Sub

        ' Keeps only characters that can appear in a column list or sort direction.
        Private Shared Function CleanSqlToken(ByVal Value As String) As String
            ' A Nothing token becomes an empty string, so the concatenation in the Order methods
            ' still produces text.
            If Value Is Nothing Then Return ""
            ' The pattern deletes every character that is not a word character, square bracket,
            ' period, comma or whitespace. Example: "[HireDate] DESC;" becomes "[HireDate] DESC",
            ' and "Name'--" becomes "Name". Quotes, semicolons, parentheses, hyphens and equals
            ' signs never survive, while underscores and letters from any script do.
            Return Regex.Replace(Value, "[^\w\[\]\.,\s]", "")
        End Function

        Public Function OrderDaysBy(ByVal ColumnName As String, ByVal ASC As String) As List(Of Day)
            Dim p As New Database.DayFacade
            Dim where_clause As String = ""
            ' The cleaned tokens follow an ORDER BY appended to the employee filter. Example:
            ' ColumnName "[ColA]" and ASC "DESC" with EmployeeID 7 give "[EmployeeID]=7 ORDER BY
            ' [ColA] DESC". If both tokens clean to empty strings, the text ends in ORDER BY with
            ' no column.
            where_clause = "[EmployeeID]=" & m_EmployeeID.ToString & " ORDER BY " & CleanSqlToken(ColumnName) & " " & CleanSqlToken(ASC)
            ' The sorted result replaces m_DayProxy, so RemoveAllDays and UpdateAllDays then act
            ' on this ordered list.
            m_DayProxy = p.GetDayListWhere(where_clause)
            Return m_DayProxy
        End Function

        Public Function OrderAccrualsBy(ByVal ColumnName As String, ByVal ASC As String) As List(Of Accrual)
            Dim p As New Database.AccrualFacade
            Dim where_clause As String = ""
            ' The ASC argument is free text after cleaning, so "asc", "DESC" or an empty string
            ' all pass through unchanged.
            where_clause = "[EmployeeID]=" & m_EmployeeID.ToString & " ORDER BY " & CleanSqlToken(ColumnName) & " " & CleanSqlToken(ASC)
            m_AccrualProxy = p.GetAccrualListWhere(where_clause)
            Return m_AccrualProxy
        End Function

        Public Function OrderAnnualsBy(ByVal ColumnName As String, ByVal ASC As String) As List(Of Annual)
            Dim p As New Database.AnnualFacade
            Dim where_clause As String = ""
            where_clause = "[EmployeeID]=" & m_EmployeeID.ToString & " ORDER BY " & CleanSqlToken(ColumnName) & " " & CleanSqlToken(ASC)
            m_AnnualProxy = p.GetAnnualListWhere(where_clause)
            Return m_AnnualProxy
        End Function

        Public Function OrderDocumentsBy(ByVal ColumnName As String, ByVal ASC As String) As List(Of Document)
            Dim p As New Database.DocumentFacade
            Dim where_clause As String = ""
            where_clause = "[EmployeeID]=" & m_EmployeeID.ToString & " ORDER BY " & CleanSqlToken(ColumnName) & " " & CleanSqlToken(ASC)
            m_DocumentProxy = p.GetDocumentListWhere(where_clause)
            Return m_DocumentProxy
        End Function

        Public Function OrderGrantsBy(ByVal ColumnName As String, ByVal ASC As String) As List(Of Grant)
            Dim p As New Database.GrantFacade
            Dim where_clause As String = ""
            ' ColumnName may list several columns: "[ColA], [ColB]" keeps its brackets and comma
            ' and gives a two-key sort.
            where_clause = "[EmployeeID]=" & m_EmployeeID.ToString & " ORDER BY " & CleanSqlToken(ColumnName) & " " & CleanSqlToken(ASC)
            m_GrantProxy = p.GetGrantListWhere(where_clause)
            Return m_GrantProxy
        End Function

        Public Function OrderPhotosBy(ByVal ColumnName As String, ByVal ASC As String) As List(Of Photo)
            Dim p As New Database.PhotoFacade
            Dim where_clause As String = ""
            ' The ordering lasts only until Photos is next read, because that getter queries again
            ' without ORDER BY.
            where_clause = "[EmployeeID]=" & m_EmployeeID.ToString & " ORDER BY " & CleanSqlToken(ColumnName) & " " & CleanSqlToken(ASC)
            m_PhotoProxy = p.GetPhotoListWhere(where_clause)
            Return m_PhotoProxy
        End Function

        Public Function OrderReviewsBy(ByVal ColumnName As String, ByVal ASC As String) As List(Of Review)
            Dim p As New Database.ReviewFacade
            Dim where_clause As String = ""
            where_clause = "[EmployeeID]=" & m_EmployeeID.ToString & " ORDER BY " & CleanSqlToken(ColumnName) & " " & CleanSqlToken(ASC)
            m_ReviewProxy = p.GetReviewListWhere(where_clause)
            Return m_ReviewProxy
        End Function

        Public Function OrderSuccessionsBy(ByVal ColumnName As String, ByVal ASC As String) As List(Of Succession)
            Dim p As New Database.SuccessionFacade
            Dim where_clause As String = ""
            where_clause = "[EmployeeID]=" & m_EmployeeID.ToString & " ORDER BY " & CleanSqlToken(ColumnName) & " " & CleanSqlToken(ASC)
            m_SuccessionProxy = p.GetSuccessionListWhere(where_clause)
            Return m_SuccessionProxy
        End Function

        Public Function OrderTargetsBy(ByVal ColumnName As String, ByVal ASC As String) As List(Of Target)
            Dim p As New Database.TargetFacade
            Dim where_clause As String = ""
            where_clause = "[EmployeeID]=" & m_EmployeeID.ToString & " ORDER BY " & CleanSqlToken(ColumnName) & " " & CleanSqlToken(ASC)
            m_TargetProxy = p.GetTargetListWhere(where_clause)
            Return m_TargetProxy
        End Function

        Public Function OrderWagesBy(ByVal ColumnName As String, ByVal ASC As String) As List(Of Wage)
            Dim p As New Database.WageFacade
            Dim where_clause As String = ""
            ' Follows the same construction as OrderDaysBy, but for wages.
            where_clause = "[EmployeeID]=" & m_EmployeeID.ToString & " ORDER BY " & CleanSqlToken(ColumnName) & " " & CleanSqlToken(ASC)
            m_WageProxy = p.GetWageListWhere(where_clause)
            Return m_WageProxy
        End Function

        Public Sub Save()
            ' Raises Create without touching the database. The handler gets Me both as sender and
            ' inside EmployeeEventArgs.
            RaiseEvent Create(Me, New EmployeeEventArgs(Me))
        End Sub

        Public Sub Delete()
            ' Raises Remove; any child rows are not deleted here, so RemoveAll methods must be
            ' called separately if wanted.
            RaiseEvent Remove(Me, New EmployeeEventArgs(Me))
        End Sub

        Public Sub Update()
            ' Raises Edit. The child proxies are not saved by this call; UpdateAll methods do
            ' that.
            RaiseEvent Edit(Me, New EmployeeEventArgs(Me))
        End Sub

        ' "Children" CRUD operations (navigated across the class)
        Public Sub CreateDay(ByVal sender As Object, ByVal e As DayEventArgs)
            ' Hit the database
            Dim p As New Database.DayFacade
            ' The (sender, e) signature lets this method be attached with AddHandler to an event
            ' that carries DayEventArgs. It inserts e.Day directly and does not add it to
            ' m_DayProxy, so the new row shows up only after the next Days read.
            p.InsertDay(e.Day)
        End Sub

        Public Sub RemoveDay(ByVal o As Day)
            Dim p As New Database.DayFacade
            ' Deletion is keyed only by DayID. The Day is not removed from m_DayProxy, and its
            ' EmployeeID is not compared with this employee's.
            p.DeleteDay(o.DayID)
        End Sub

        Public Sub RemoveAllDays()
            ' Deletes each Day currently held in m_DayProxy, with one facade call per item. Right
            ' after construction the list is empty, so nothing is deleted until Days or
            ' OrderDaysBy has loaded it. The proxy still holds the deleted items afterwards.
            m_DayProxy.ForEach(AddressOf Me.RemoveDay)
        End Sub

        Public Sub UpdateDay(ByVal o As Day)
            Dim p As New Database.DayFacade
            ' Sends the whole Day object to the facade; which columns are written is up to
            ' DayFacade.
            p.UpdateDay(o)
        End Sub

        Public Sub UpdateAllDays()
            ' Passes every item in m_DayProxy to UpdateDay, including items the caller added to
            ' the list, which reach UpdateDay rather than InsertDay.
            m_DayProxy.ForEach(AddressOf Me.UpdateDay)
        End Sub

        Public Sub CreateAccrual(ByVal sender As Object, ByVal e As AccrualEventArgs)
            ' Hit the database
            Dim p As New Database.AccrualFacade
            ' Inserts e.Accrual as given; the accrual's link to this employee comes from the
            ' accrual object, not from this method.
            p.InsertAccrual(e.Accrual)
        End Sub

        Public Sub RemoveAccrual(ByVal o As Accrual)
            Dim p As New Database.AccrualFacade
            ' Removes by AccrualID only; the in-memory list is left as it was.
            p.DeleteAccrual(o.AccrualID)
        End Sub

        Public Sub RemoveAllAccruals()
            ' Walks m_AccrualProxy in list order, so with OrderAccrualsBy loaded first, deletions
            ' follow that sort.
            m_AccrualProxy.ForEach(AddressOf Me.RemoveAccrual)
        End Sub

        Public Sub UpdateAccrual(ByVal o As Accrual)
            Dim p As New Database.AccrualFacade
            p.UpdateAccrual(o)
        End Sub

        Public Sub UpdateAllAccruals()
            ' Saves each accrual in the proxy. If the proxy was set to Nothing through the setter,
            ' ForEach throws NullReferenceException.
            m_AccrualProxy.ForEach(AddressOf Me.UpdateAccrual)
        End Sub

        Public Sub CreateAnnual(ByVal sender As Object, ByVal e As AnnualEventArgs)
            ' Hit the database
            Dim p As New Database.AnnualFacade
            ' Can be attached as a handler for an event that carries AnnualEventArgs, and inserts
            ' e.Annual directly.
            p.InsertAnnual(e.Annual)
        End Sub

        Public Sub RemoveAnnual(ByVal o As Annual)
            Dim p As New Database.AnnualFacade
            p.DeleteAnnual(o.AnnualID)
        End Sub

        Public Sub RemoveAllAnnuals()
            ' Deletes only the annuals last loaded or assigned, not every annual row for this
            ' EmployeeID in the database.
            m_AnnualProxy.ForEach(AddressOf Me.RemoveAnnual)
        End Sub

        Public Sub UpdateAnnual(ByVal o As Annual)
            Dim p As New Database.AnnualFacade
            p.UpdateAnnual(o)
        End Sub

        Public Sub UpdateAllAnnuals()
            m_AnnualProxy.ForEach(AddressOf Me.UpdateAnnual)
        End Sub

        Public Sub CreateDocument(ByVal sender As Object, ByVal e As DocumentEventArgs)
            ' Hit the database
            Dim p As New Database.DocumentFacade
            ' Inserts e.Document through a new DocumentFacade and leaves m_DocumentProxy
            ' unchanged.
            p.InsertDocument(e.Document)
        End Sub

        Public Sub RemoveDocument(ByVal o As Document)
            Dim p As New Database.DocumentFacade
            ' Deletes by DocumentID, so a Document whose ID was never set is passed to the facade
            ' with whatever value it holds.
            p.DeleteDocument(o.DocumentID)
        End Sub

        Public Sub RemoveAllDocuments()
            ' Runs one delete per proxied document; an exception from the facade stops the loop,
            ' and items after that point are not deleted.
            m_DocumentProxy.ForEach(AddressOf Me.RemoveDocument)
        End Sub

        Public Sub UpdateDocument(ByVal o As Document)
            Dim p As New Database.DocumentFacade
            p.UpdateDocument(o)
        End Sub

        Public Sub UpdateAllDocuments()
            m_DocumentProxy.ForEach(AddressOf Me.UpdateDocument)
        End Sub

        Public Sub CreateGrant(ByVal sender As Object, ByVal e As GrantEventArgs)
            ' Hit the database
            Dim p As New Database.GrantFacade
            ' Inserts e.Grant; the sender argument is ignored.
            p.InsertGrant(e.Grant)
        End Sub

        Public Sub RemoveGrant(ByVal o As Grant)
            Dim p As New Database.GrantFacade
            p.DeleteGrant(o.GrantID)
        End Sub

        Public Sub RemoveAllGrants()
            ' Uses the grants held from the last Grants read, OrderGrantsBy call or assignment.
            m_GrantProxy.ForEach(AddressOf Me.RemoveGrant)
        End Sub

        Public Sub UpdateGrant(ByVal o As Grant)
            Dim p As New Database.GrantFacade
            p.UpdateGrant(o)
        End Sub

        Public Sub UpdateAllGrants()
            m_GrantProxy.ForEach(AddressOf Me.UpdateGrant)
        End Sub

        Public Sub CreatePhoto(ByVal sender As Object, ByVal e As PhotoEventArgs)
            ' Hit the database
            Dim p As New Database.PhotoFacade
            ' Inserts e.Photo directly, bypassing the proxy list.
            p.InsertPhoto(e.Photo)
        End Sub

        Public Sub RemovePhoto(ByVal o As Photo)
            Dim p As New Database.PhotoFacade
            p.DeletePhoto(o.PhotoID)
        End Sub

        Public Sub RemoveAllPhotos()
            ' Deletes each photo in m_PhotoProxy and leaves them in the list, so a second call
            ' tries the same IDs again.
            m_PhotoProxy.ForEach(AddressOf Me.RemovePhoto)
        End Sub

        Public Sub UpdatePhoto(ByVal o As Photo)
            Dim p As New Database.PhotoFacade
            p.UpdatePhoto(o)
        End Sub

        Public Sub UpdateAllPhotos()
            ' Writes back every proxied photo, changed or not, with one facade call each.
            m_PhotoProxy.ForEach(AddressOf Me.UpdatePhoto)
        End Sub

        Public Sub CreateReview(ByVal sender As Object, ByVal e As ReviewEventArgs)
            ' Hit the database
            Dim p As New Database.ReviewFacade
            ' Can be wired to an event that carries ReviewEventArgs, and inserts e.Review through
            ' a new ReviewFacade.
            p.InsertReview(e.Review)
        End Sub

        Public Sub RemoveReview(ByVal o As Review)
            Dim p As New Database.ReviewFacade
            p.DeleteReview(o.ReviewID)
        End Sub

        Public Sub RemoveAllReviews()
            ' Acts only on reviews already in the proxy; ReviewDate on the employee is not
            ' touched.
            m_ReviewProxy.ForEach(AddressOf Me.RemoveReview)
        End Sub

        Public Sub UpdateReview(ByVal o As Review)
            Dim p As New Database.ReviewFacade
            p.UpdateReview(o)
        End Sub

        Public Sub UpdateAllReviews()
            m_ReviewProxy.ForEach(AddressOf Me.UpdateReview)
        End Sub

        Public Sub CreateSuccession(ByVal sender As Object, ByVal e As SuccessionEventArgs)
            ' Hit the database
            Dim p As New Database.SuccessionFacade
            ' Inserts e.Succession and does not refresh m_SuccessionProxy.
            p.InsertSuccession(e.Succession)
        End Sub

        Public Sub RemoveSuccession(ByVal o As Succession)
            Dim p As New Database.SuccessionFacade
            p.DeleteSuccession(o.SuccessionID)
        End Sub

        Public Sub RemoveAllSuccessions()
            ' Deletes the successions in the proxy one by one, in list order.
            m_SuccessionProxy.ForEach(AddressOf Me.RemoveSuccession)
        End Sub

        Public Sub UpdateSuccession(ByVal o As Succession)
            Dim p As New Database.SuccessionFacade
            p.UpdateSuccession(o)
        End Sub

        Public Sub UpdateAllSuccessions()
            m_SuccessionProxy.ForEach(AddressOf Me.UpdateSuccession)
        End Sub

        Public Sub CreateTarget(ByVal sender As Object, ByVal e As TargetEventArgs)
            ' Hit the database
            Dim p As New Database.TargetFacade
            ' Inserts e.Target through a new TargetFacade; the sender argument is ignored.
            p.InsertTarget(e.Target)
        End Sub

        Public Sub RemoveTarget(ByVal o As Target)
            Dim p As New Database.TargetFacade
            p.DeleteTarget(o.TargetID)
        End Sub

        Public Sub RemoveAllTargets()
            ' Does nothing while m_TargetProxy is the empty list set by the constructors.
            m_TargetProxy.ForEach(AddressOf Me.RemoveTarget)
        End Sub

        Public Sub UpdateTarget(ByVal o As Target)
            Dim p As New Database.TargetFacade
            p.UpdateTarget(o)
        End Sub

        Public Sub UpdateAllTargets()
            m_TargetProxy.ForEach(AddressOf Me.UpdateTarget)
        End Sub

        Public Sub CreateWage(ByVal sender As Object, ByVal e As WageEventArgs)
            ' Hit the database
            Dim p As New Database.WageFacade
            ' Inserts e.Wage directly; Salary on the employee is not changed by this.
            p.InsertWage(e.Wage)
        End Sub

        Public Sub RemoveWage(ByVal o As Wage)
            Dim p As New Database.WageFacade
            ' Removes by WageID only, leaving m_WageProxy unchanged.
            p.DeleteWage(o.WageID)
        End Sub

        Public Sub RemoveAllWages()
            ' Deletes each wage currently held in the proxy; wages in the database that were never
            ' loaded are not affected.
            m_WageProxy.ForEach(AddressOf Me.RemoveWage)
        End Sub

        Public Sub UpdateWage(ByVal o As Wage)
            Dim p As New Database.WageFacade
            p.UpdateWage(o)
        End Sub

        Public Sub UpdateAllWages()
            ' Saves every wage in the proxy, including edits made through the list returned by
            ' Wages, because that list is the proxy itself.
            m_WageProxy.ForEach(AddressOf Me.UpdateWage)
        End Sub

        ' "Parents" LazyLoading operations
        Private Sub LazyLoadCity()
            ' Only hit the database when the private reference is unitialized and the respective id is set to a non-default value.
            If m_CityID > 0 Then
                ' The getter has already checked that m_City is Nothing, so the ID test is the
                ' only other condition. Example: CityID 12 builds "[CityID]=12".
                Dim p As New Database.CityFacade
                Dim where_clause As String = "[CityID]=" & m_CityID.ToString
                ' FirstOrDefault takes the first City in the returned list, or Nothing when the
                ' list is empty. If the facade returned Nothing instead of a list, FirstOrDefault
                ' would throw ArgumentNullException.
                m_City = System.Linq.Enumerable.FirstOrDefault(p.GetCityListWhere(where_clause))
            End If
        End Sub

        Private Sub LazyLoadCode()
            ' Only hit the database when the private reference is unitialized and the respective id is set to a non-default value.
            If m_CodeID > 0 Then
                Dim p As New Database.CodeFacade
                Dim where_clause As String = "[CodeID]=" & m_CodeID.ToString
                ' If several Code rows matched, only the first one returned would be kept.
                m_Code = System.Linq.Enumerable.FirstOrDefault(p.GetCodeListWhere(where_clause))
            End If
        End Sub

        Private Sub LazyLoadDepartment()
            ' Only hit the database when the private reference is unitialized and the respective id is set to a non-default value.
            If m_DepartmentID > 0 Then
                Dim p As New Database.DepartmentFacade
                Dim where_clause As String = "[DepartmentID]=" & m_DepartmentID.ToString
                m_Department = System.Linq.Enumerable.FirstOrDefault(p.GetDepartmentListWhere(where_clause))
            End If
        End Sub

        Private Sub LazyLoadDistrict()
            ' Only hit the database when the private reference is unitialized and the respective id is set to a non-default value.
            If m_DistrictID > 0 Then
                Dim p As New Database.DistrictFacade
                Dim where_clause As String = "[DistrictID]=" & m_DistrictID.ToString
                m_District = System.Linq.Enumerable.FirstOrDefault(p.GetDistrictListWhere(where_clause))
            End If
        End Sub

        Private Sub LazyLoadGenderType()
            ' Only hit the database when the private reference is unitialized and the respective id is set to a non-default value.
            If m_GenderTypeID > 0 Then
                Dim p As New Database.GenderTypeFacade
                Dim where_clause As String = "[GenderTypeID]=" & m_GenderTypeID.ToString
                ' Runs for default objects because GenderTypeID starts at 1; a missing row leaves
                ' m_GenderType Nothing and the query repeats on the next read.
                m_GenderType = System.Linq.Enumerable.FirstOrDefault(p.GetGenderTypeListWhere(where_clause))
            End If
        End Sub

        Private Sub LazyLoadLaborer()
            ' Only hit the database when the private reference is unitialized and the respective id is set to a non-default value.
            If m_LaborerID > 0 Then
                Dim p As New Database.LaborerFacade
                Dim where_clause As String = "[LaborerID]=" & m_LaborerID.ToString
                m_Laborer = System.Linq.Enumerable.FirstOrDefault(p.GetLaborerListWhere(where_clause))
            End If
        End Sub

        Private Sub LazyLoadLocation()
            ' Only hit the database when the private reference is unitialized and the respective id is set to a non-default value.
            If m_LocationID > 0 Then
                Dim p As New Database.LocationFacade
                Dim where_clause As String = "[LocationID]=" & m_LocationID.ToString
                m_Location = System.Linq.Enumerable.FirstOrDefault(p.GetLocationListWhere(where_clause))
            End If
        End Sub

        Private Sub LazyLoadMobilityType()
            ' Only hit the database when the private reference is unitialized and the respective id is set to a non-default value.
            If m_MobilityTypeID > 0 Then
                Dim p As New Database.MobilityTypeFacade
                Dim where_clause As String = "[MobilityTypeID]=" & m_MobilityTypeID.ToString
                m_MobilityType = System.Linq.Enumerable.FirstOrDefault(p.GetMobilityTypeListWhere(where_clause))
            End If
        End Sub

        Private Sub LazyLoadPlan()
            ' Only hit the database when the private reference is unitialized and the respective id is set to a non-default value.
            If m_PlanID > 0 Then
                Dim p As New Database.PlanFacade
                Dim where_clause As String = "[PlanID]=" & m_PlanID.ToString
                ' Negative PlanIDs fail the test above, so they behave like 0 and return Nothing
                ' without a query.
                m_Plan = System.Linq.Enumerable.FirstOrDefault(p.GetPlanListWhere(where_clause))
            End If
        End Sub

        Private Sub LazyLoadPosition()
            ' Only hit the database when the private reference is unitialized and the respective id is set to a non-default value.
            If m_PositionID > 0 Then
                Dim p As New Database.PositionFacade
                Dim where_clause As String = "[PositionID]=" & m_PositionID.ToString
                m_Position = System.Linq.Enumerable.FirstOrDefault(p.GetPositionListWhere(where_clause))
            End If
        End Sub

        Private Sub LazyLoadReference()
            ' Only hit the database when the private reference is unitialized and the respective id is set to a non-default value.
            If m_ReferenceID > 0 Then
                Dim p As New Database.ReferenceFacade
                Dim where_clause As String = "[ReferenceID]=" & m_ReferenceID.ToString
                m_Reference = System.Linq.Enumerable.FirstOrDefault(p.GetReferenceListWhere(where_clause))
            End If
        End Sub

        Private Sub LazyLoadStatus()
            ' Only hit the database when the private reference is unitialized and the respective id is set to a non-default value.
            If m_StatusID > 0 Then
                Dim p As New Database.StatusFacade
                Dim where_clause As String = "[StatusID]=" & m_StatusID.ToString
                ' Shares StatusFacade and the [StatusID] column with LazyLoadW4; only the ID
                ' source differs.
                m_Status = System.Linq.Enumerable.FirstOrDefault(p.GetStatusListWhere(where_clause))
            End If
        End Sub

        Private Sub LazyLoadVeteranType()
            ' Only hit the database when the private reference is unitialized and the respective id is set to a non-default value.
            If m_VeteranTypeID > 0 Then
                Dim p As New Database.VeteranTypeFacade
                Dim where_clause As String = "[VeteranTypeID]=" & m_VeteranTypeID.ToString
                m_VeteranType = System.Linq.Enumerable.FirstOrDefault(p.GetVeteranTypeListWhere(where_clause))
            End If
        End Sub

        Private Sub LazyLoadSupervisor()
            ' Only hit the database when the private reference is unitialized and the respective id is set to a non-default value.
            If m_SupervisorEmployeeID > 0 Then
                Dim p As New Database.EmployeeFacade
                Dim where_clause As String = "[EmployeeID]=" & m_SupervisorEmployeeID.ToString
                ' Queries the [EmployeeID] column with the supervisor's ID, so the result is
                ' another row from the same table. An employee whose SupervisorEmployeeID equals
                ' its own EmployeeID gets a separate copy of itself, not Me.
                m_Supervisor = System.Linq.Enumerable.FirstOrDefault(p.GetEmployeeListWhere(where_clause))
            End If
        End Sub

        Private Sub LazyLoadW4()
            ' Only hit the database when the private reference is unitialized and the respective id is set to a non-default value.
            If m_W4StatusID > 0 Then
                Dim p As New Database.StatusFacade
                Dim where_clause As String = "[StatusID]=" & m_W4StatusID.ToString
                ' Uses W4StatusID against [StatusID], so W4 and Status can be the same row loaded
                ' twice into two objects.
                m_W4 = System.Linq.Enumerable.FirstOrDefault(p.GetStatusListWhere(where_clause))
            End If
        End Sub

        Public Overrides Function [ToString]() As String
            Dim rtn As String
            Try
                ' Fields are read through their properties and joined as Name=value pairs, each
                ' ending in "::". Example: a default object starts "EmployeeID=-1::Address1=--::".
                ' Parent objects and child lists are left out, so ToString never causes a database
                ' query.
                Dim strbuilder As New System.Text.StringBuilder
                strbuilder.Append("EmployeeID=" & EmployeeID.ToString & "::")
                ' A string property holding Nothing makes its ToString call throw
                ' NullReferenceException. The Catch then turns the whole result into an empty
                ' string rather than a partial one.
                strbuilder.Append("Address1=" & Address1.ToString & "::")
                strbuilder.Append("Address2=" & Address2.ToString & "::")
                strbuilder.Append("Address3=" & Address3.ToString & "::")
                ' Dates use the current culture's default format, so the same object can produce
                ' different text on different threads.
                strbuilder.Append("BirthDate=" & BirthDate.ToString & "::")
                strbuilder.Append("BonusPercent=" & BonusPercent.ToString & "::")
                strbuilder.Append("CellPhone=" & CellPhone.ToString & "::")
                strbuilder.Append("CityID=" & CityID.ToString & "::")
                strbuilder.Append("CodeID=" & CodeID.ToString & "::")
                strbuilder.Append("Comments=" & Comments.ToString & "::")
                strbuilder.Append("DateStamp=" & DateStamp.ToString & "::")
                strbuilder.Append("Degrees=" & Degrees.ToString & "::")
                strbuilder.Append("DepartmentID=" & DepartmentID.ToString & "::")
                strbuilder.Append("DistrictID=" & DistrictID.ToString & "::")
                strbuilder.Append("Email1=" & Email1.ToString & "::")
                strbuilder.Append("Email2=" & Email2.ToString & "::")
                strbuilder.Append("Exemptions=" & Exemptions.ToString & "::")
                strbuilder.Append("FaxPhone=" & FaxPhone.ToString & "::")
                strbuilder.Append("FirstName=" & FirstName.ToString & "::")
                strbuilder.Append("GenderTypeID=" & GenderTypeID.ToString & "::")
                strbuilder.Append("HireDate=" & HireDate.ToString & "::")
                strbuilder.Append("HomePhone=" & HomePhone.ToString & "::")
                strbuilder.Append("IsHourly=" & IsHourly.ToString & "::")
                strbuilder.Append("IsRehirable=" & IsRehirable.ToString & "::")
                strbuilder.Append("LaborerID=" & LaborerID.ToString & "::")
                strbuilder.Append("Languages=" & Languages.ToString & "::")
                strbuilder.Append("LastName=" & LastName.ToString & "::")
                strbuilder.Append("LocationID=" & LocationID.ToString & "::")
                strbuilder.Append("MiddleName=" & MiddleName.ToString & "::")
                strbuilder.Append("MobilityTypeID=" & MobilityTypeID.ToString & "::")
                strbuilder.Append("Name=" & Name.ToString & "::")
                strbuilder.Append("Number=" & Number.ToString & "::")
                strbuilder.Append("OfficePhone=" & OfficePhone.ToString & "::")
                strbuilder.Append("PlanID=" & PlanID.ToString & "::")
                strbuilder.Append("PositionDate=" & PositionDate.ToString & "::")
                strbuilder.Append("PositionID=" & PositionID.ToString & "::")
                strbuilder.Append("ReferenceID=" & ReferenceID.ToString & "::")
                strbuilder.Append("ReviewDate=" & ReviewDate.ToString & "::")
                ' Salary is formatted with the current culture, so the decimal separator can
                ' differ between machines.
                strbuilder.Append("Salary=" & Salary.ToString & "::")
                strbuilder.Append("SeparationDate=" & SeparationDate.ToString & "::")
                strbuilder.Append("StatusID=" & StatusID.ToString & "::")
                strbuilder.Append("SupervisorEmployeeID=" & SupervisorEmployeeID.ToString & "::")
                strbuilder.Append("TaxNumber=" & TaxNumber.ToString & "::")
                strbuilder.Append("VeteranTypeID=" & VeteranTypeID.ToString & "::")
                strbuilder.Append("W4StatusID=" & W4StatusID.ToString & "::")
                strbuilder.Append("ZipCode=" & ZipCode.ToString & "::")
                ' The output ends with a trailing "::" after ZipCode, so splitting on "::" yields
                ' one extra empty element.
                rtn = strbuilder.ToString
            Catch ex As Exception
                ' Any exception while building the text, not only a Nothing string, leads to this
                ' empty result.
                rtn = ""
            End Try
            Return rtn
        End Function

#End Region

    End Class
End Namespace
