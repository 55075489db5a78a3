' Holds one company record as a serializable in-memory object and reaches related rows through the
' Database facades. Scalar values come from the parameterless defaults, the field-by-field
' constructor, a Schema.CompanyRow or the property setters. The related District, City, County,
' WeekDay and User objects are loaded lazily from their ID fields on first read. Locations is
' queried again by CompanyID on every read. Save, Delete and Update persist nothing themselves:
' they raise Create, Remove and Edit for a subscriber to act on. The bulk location handlers work
' on whatever list the last Locations read, OrderLocationsBy call or setter left in
' m_LocationProxy.
#Region "Namespace Imports"

Imports System
Imports System.Collections.Generic
Imports System.Text

#End Region

#Region "Common.Business.Company"

Namespace Common.Business

<Serializable()> _
Public Class Company

#Region "Member Variables"

	 ''' <summary>
	 ''' Field initializers run before every constructor body, so these defaults ("--" for text, 0
	 ''' or False, 1/1/2007 for dates) survive only in a parameterless instance. The other two
	 ''' constructors assign every one of these fields.
	 ''' </summary>
	 Private m_DistrictID As Integer = 0
	 Private m_Email As String = "--"
	 Private m_EmployeesSetup As Boolean = False
	 Private m_FaxNumber As String = "--"
	 ''' <summary>
	 ''' Because the default 2 is greater than 0, a fresh instance still looks up WeekDayID 2 the
	 ''' first time FirstDayOfWeek is read.
	 ''' </summary>
	 Private m_FirstDayOfWeekDayID As Integer = 2
	 Private m_FirstValidPostingDate As DateTime = #1/1/2007#
	 Private m_LastBackedUpDateTime As DateTime = #1/1/2007#
	 Private m_LegalName As String = "--"
	 Private m_Logo As String = "--"
	 Private m_Name As String = "--"
	 Private m_Number As String = "--"
	 Private m_PhoneNumber As String = "--"
	 Private m_PositionsSetup As Boolean = False
	 Private m_PrintZeroLines As Boolean = False
	 Private m_RestoredByUserID As Integer = 0
	 Private m_RestoredDateTime As DateTime = #1/1/2007#
	 Private m_SharedDirectory As String = "--"
	 Private m_StartDateTime As DateTime = #1/1/2007#
	 Private m_TaxNumber As String = "--"
	 Private m_TemplateDirectory As String = "--"
	 Private m_UseChangeLog As Boolean = False
	 Private m_Website As String = "--"
	 Private m_ZipCode As String = "--"
	 ''' <summary>
	 ''' -1 stands for an instance not yet tied to a stored company. Locations and OrderLocationsBy
	 ''' still run their query with it, as "[CompanyID]=-1".
	 ''' </summary>
	 Private m_CompanyID As Integer = -1
	 Private m_AccountsSetup As Boolean = False
	 Private m_Address1 As String = "--"
	 Private m_Address2 As String = "--"
	 Private m_AllowReminders As Boolean = False
	 Private m_CityID As Integer = 0
	 Private m_CompanySetup As Boolean = False
	 Private m_CountyID As Integer = 0
	 Private m_CustomersSetup As Boolean = False
	 ''' <summary>
	 ''' Now() is evaluated per instance at construction, so parameterless instances created at
	 ''' different moments carry different stamps. The other constructors replace it with the
	 ''' supplied value.
	 ''' </summary>
	 Private m_DateStamp As DateTime = Now()
	 Private m_DepartmentsSetup As Boolean = False
#End Region

#Region "Constructors"

    ''' <summary>
    ''' Only this constructor calls InitializeClass, whose body is empty. The new empty list lets
    ''' RemoveAllLocations and UpdateAllLocations run before any load, doing nothing.
    ''' </summary>
    Public Sub New()

         MyBase.New()

         Me.InitializeClass()
         m_LocationProxy = New List(Of Location)()

    End Sub

    ''' <summary>
    ''' Each argument goes through its property setter, which only stores it, so nothing is checked
    ''' here. A Nothing string passed in later makes ToString return an empty string.
    ''' </summary>
    Public Sub New( _
		ByVal DistrictID As Integer, _
		ByVal Email As String, _
		ByVal EmployeesSetup As Boolean, _
		ByVal FaxNumber As String, _
		ByVal FirstDayOfWeekDayID As Integer, _
		ByVal FirstValidPostingDate As DateTime, _
		ByVal LastBackedUpDateTime As DateTime, _
		ByVal LegalName As String, _
		ByVal Logo As String, _
		ByVal Name As String, _
		ByVal Number As String, _
		ByVal PhoneNumber As String, _
		ByVal PositionsSetup As Boolean, _
		ByVal PrintZeroLines As Boolean, _
		ByVal RestoredByUserID As Integer, _
		ByVal RestoredDateTime As DateTime, _
		ByVal SharedDirectory As String, _
		ByVal StartDateTime As DateTime, _
		ByVal TaxNumber As String, _
		ByVal TemplateDirectory As String, _
		ByVal UseChangeLog As Boolean, _
		ByVal Website As String, _
		ByVal ZipCode As String, _
		ByVal CompanyID As Integer, _
		ByVal AccountsSetup As Boolean, _
		ByVal Address1 As String, _
		ByVal Address2 As String, _
		ByVal AllowReminders As Boolean, _
		ByVal CityID As Integer, _
		ByVal CompanySetup As Boolean, _
		ByVal CountyID As Integer, _
		ByVal CustomersSetup As Boolean, _
		ByVal DateStamp As DateTime, _
		ByVal DepartmentsSetup As Boolean)

        Me.DistrictID = DistrictID
        Me.Email = Email
        Me.EmployeesSetup = EmployeesSetup
        Me.FaxNumber = FaxNumber
        Me.FirstDayOfWeekDayID = FirstDayOfWeekDayID
        Me.FirstValidPostingDate = FirstValidPostingDate
        Me.LastBackedUpDateTime = LastBackedUpDateTime
        Me.LegalName = LegalName
        Me.Logo = Logo
        Me.Name = Name
        Me.Number = Number
        Me.PhoneNumber = PhoneNumber
        Me.PositionsSetup = PositionsSetup
        Me.PrintZeroLines = PrintZeroLines
        Me.RestoredByUserID = RestoredByUserID
        Me.RestoredDateTime = RestoredDateTime
        Me.SharedDirectory = SharedDirectory
        Me.StartDateTime = StartDateTime
        Me.TaxNumber = TaxNumber
        Me.TemplateDirectory = TemplateDirectory
        Me.UseChangeLog = UseChangeLog
        Me.Website = Website
        Me.ZipCode = ZipCode
        Me.CompanyID = CompanyID
        Me.AccountsSetup = AccountsSetup
        Me.Address1 = Address1
        Me.Address2 = Address2
        Me.AllowReminders = AllowReminders
        Me.CityID = CityID
        Me.CompanySetup = CompanySetup
        Me.CountyID = CountyID
        Me.CustomersSetup = CustomersSetup
        Me.DateStamp = DateStamp
        Me.DepartmentsSetup = DepartmentsSetup
        m_LocationProxy = New List(Of Location)()

    End Sub

    ''' <summary>
    ''' Copies each column of the row through the setters. The related objects stay Nothing here and
    ''' are resolved from the copied ID fields when first read.
    ''' </summary>
    Public Sub New( _
         ByVal row As Schema.CompanyRow)

        Me.DistrictID = row.DistrictID
        Me.Email = row.Email
        Me.EmployeesSetup = row.EmployeesSetup
        Me.FaxNumber = row.FaxNumber
        Me.FirstDayOfWeekDayID = row.FirstDayOfWeekDayID
        Me.FirstValidPostingDate = row.FirstValidPostingDate
        Me.LastBackedUpDateTime = row.LastBackedUpDateTime
        Me.LegalName = row.LegalName
        Me.Logo = row.Logo
        Me.Name = row.Name
        Me.Number = row.Number
        Me.PhoneNumber = row.PhoneNumber
        Me.PositionsSetup = row.PositionsSetup
        Me.PrintZeroLines = row.PrintZeroLines
        Me.RestoredByUserID = row.RestoredByUserID
        Me.RestoredDateTime = row.RestoredDateTime
        Me.SharedDirectory = row.SharedDirectory
        Me.StartDateTime = row.StartDateTime
        Me.TaxNumber = row.TaxNumber
        Me.TemplateDirectory = row.TemplateDirectory
        Me.UseChangeLog = row.UseChangeLog
        Me.Website = row.Website
        Me.ZipCode = row.ZipCode
        Me.CompanyID = row.CompanyID
        Me.AccountsSetup = row.AccountsSetup
        Me.Address1 = row.Address1
        Me.Address2 = row.Address2
        Me.AllowReminders = row.AllowReminders
        Me.CityID = row.CityID
        Me.CompanySetup = row.CompanySetup
        Me.CountyID = row.CountyID
        Me.CustomersSetup = row.CustomersSetup
        Me.DateStamp = row.DateStamp
        Me.DepartmentsSetup = row.DepartmentsSetup
        m_LocationProxy = New List(Of Location)()

    End Sub
#End Region

#Region "Public Properties"

    Public Property DistrictID() As Integer
         Get
            Return m_DistrictID
         End Get
         Set(ByVal Value As Integer)
            m_DistrictID = Value
         End Set
    End Property
    Public Property Email() As String
         Get
            Return m_Email
         End Get
         Set(ByVal Value As String)
            m_Email = Value
         End Set
    End Property
    Public Property EmployeesSetup() As Boolean
         Get
            Return m_EmployeesSetup
         End Get
         Set(ByVal Value As Boolean)
            m_EmployeesSetup = Value
         End Set
    End Property
    Public Property FaxNumber() As String
         Get
            Return m_FaxNumber
         End Get
         Set(ByVal Value As String)
            m_FaxNumber = Value
         End Set
    End Property
    Public Property FirstDayOfWeekDayID() As Integer
         Get
            Return m_FirstDayOfWeekDayID
         End Get
         Set(ByVal Value As Integer)
            m_FirstDayOfWeekDayID = Value
         End Set
    End Property
    Public Property FirstValidPostingDate() As DateTime
         Get
            Return m_FirstValidPostingDate
         End Get
         Set(ByVal Value As DateTime)
            m_FirstValidPostingDate = Value
         End Set
    End Property
    Public Property LastBackedUpDateTime() As DateTime
         Get
            Return m_LastBackedUpDateTime
         End Get
         Set(ByVal Value As DateTime)
            m_LastBackedUpDateTime = Value
         End Set
    End Property
    Public Property LegalName() As String
         Get
            Return m_LegalName
         End Get
         Set(ByVal Value As String)
            m_LegalName = Value
         End Set
    End Property
    Public Property Logo() As String
         Get
            Return m_Logo
         End Get
         Set(ByVal Value As String)
            m_Logo = Value
         End Set
    End Property
    Public Property Name() As String
         Get
            Return m_Name
         End Get
         Set(ByVal Value As String)
            m_Name = Value
         End Set
    End Property
    Public Property Number() As String
         Get
            Return m_Number
         End Get
         Set(ByVal Value As String)
            m_Number = Value
         End Set
    End Property
    Public Property PhoneNumber() As String
         Get
            Return m_PhoneNumber
         End Get
         Set(ByVal Value As String)
            m_PhoneNumber = Value
         End Set
    End Property
    Public Property PositionsSetup() As Boolean
         Get
            Return m_PositionsSetup
         End Get
         Set(ByVal Value As Boolean)
            m_PositionsSetup = Value
         End Set
    End Property
    Public Property PrintZeroLines() As Boolean
         Get
            Return m_PrintZeroLines
         End Get
         Set(ByVal Value As Boolean)
            m_PrintZeroLines = Value
         End Set
    End Property
    Public Property RestoredByUserID() As Integer
         Get
            Return m_RestoredByUserID
         End Get
         Set(ByVal Value As Integer)
            m_RestoredByUserID = Value
         End Set
    End Property
    Public Property RestoredDateTime() As DateTime
         Get
            Return m_RestoredDateTime
         End Get
         Set(ByVal Value As DateTime)
            m_RestoredDateTime = Value
         End Set
    End Property
    Public Property SharedDirectory() As String
         Get
            Return m_SharedDirectory
         End Get
         Set(ByVal Value As String)
            m_SharedDirectory = Value
         End Set
    End Property
    Public Property StartDateTime() As DateTime
         Get
            Return m_StartDateTime
         End Get
         Set(ByVal Value As DateTime)
            m_StartDateTime = Value
         End Set
    End Property
    Public Property TaxNumber() As String
         Get
            Return m_TaxNumber
         End Get
         Set(ByVal Value As String)
            m_TaxNumber = Value
         End Set
    End Property
    Public Property TemplateDirectory() As String
         Get
            Return m_TemplateDirectory
         End Get
         Set(ByVal Value As String)
            m_TemplateDirectory = Value
         End Set
    End Property
    Public Property UseChangeLog() As Boolean
         Get
            Return m_UseChangeLog
         End Get
         Set(ByVal Value As Boolean)
            m_UseChangeLog = Value
         End Set
    End Property
    Public Property Website() As String
         Get
            Return m_Website
         End Get
         Set(ByVal Value As String)
            m_Website = Value
         End Set
    End Property
    Public Property ZipCode() As String
         Get
            Return m_ZipCode
         End Get
         Set(ByVal Value As String)
            m_ZipCode = Value
         End Set
    End Property
    Public Property CompanyID() As Integer
         Get
            Return m_CompanyID
         End Get
         Set(ByVal Value As Integer)
            m_CompanyID = Value
         End Set
    End Property
    Public Property AccountsSetup() As Boolean
         Get
            Return m_AccountsSetup
         End Get
         Set(ByVal Value As Boolean)
            m_AccountsSetup = Value
         End Set
    End Property
    Public Property Address1() As String
         Get
            Return m_Address1
         End Get
         Set(ByVal Value As String)
            m_Address1 = Value
         End Set
    End Property
    Public Property Address2() As String
         Get
            Return m_Address2
         End Get
         Set(ByVal Value As String)
            m_Address2 = Value
         End Set
    End Property
    Public Property AllowReminders() As Boolean
         Get
            Return m_AllowReminders
         End Get
         Set(ByVal Value As Boolean)
            m_AllowReminders = Value
         End Set
    End Property
    Public Property CityID() As Integer
         Get
            Return m_CityID
         End Get
         Set(ByVal Value As Integer)
            m_CityID = Value
         End Set
    End Property
    Public Property CompanySetup() As Boolean
         Get
            Return m_CompanySetup
         End Get
         Set(ByVal Value As Boolean)
            m_CompanySetup = Value
         End Set
    End Property
    Public Property CountyID() As Integer
         Get
            Return m_CountyID
         End Get
         Set(ByVal Value As Integer)
            m_CountyID = Value
         End Set
    End Property
    Public Property CustomersSetup() As Boolean
         Get
            Return m_CustomersSetup
         End Get
         Set(ByVal Value As Boolean)
            m_CustomersSetup = Value
         End Set
    End Property
    Public Property DateStamp() As DateTime
         Get
            Return m_DateStamp
         End Get
         Set(ByVal Value As DateTime)
            m_DateStamp = Value
         End Set
    End Property
    Public Property DepartmentsSetup() As Boolean
         Get
            Return m_DepartmentsSetup
         End Get
         Set(ByVal Value As Boolean)
            m_DepartmentsSetup = Value
         End Set
    End Property
#End Region

#Region "Property Objects"

	''' <summary>
	''' Returns the cached District if one is set; otherwise it calls LazyLoadDistrict. That leaves
	''' the field Nothing when DistrictID is 0 or less or no row matches, so every later read in
	''' that state queries again. Changing DistrictID after a load does not clear the cache: the old
	''' District keeps coming back until this setter replaces it.
	''' </summary>
	Public Property District() As District
		 Get
			If m_District Is Nothing Then
				 LazyLoadDistrict()
			End If
			return m_District
		 End Get
		 Set(ByVal Value As District)
			m_District = Value
		 End Set
	End Property
	''' <summary>
	''' Same lazy pattern as District, keyed by CityID, with the same stale cache if CityID changes
	''' after the first read.
	''' </summary>
	Public Property City() As City
		 Get
			If m_City Is Nothing Then
				 LazyLoadCity()
			End If
			return m_City
		 End Get
		 Set(ByVal Value As City)
			m_City = Value
		 End Set
	End Property
	''' <summary>
	''' Same lazy pattern as District, keyed by CountyID.
	''' </summary>
	Public Property County() As County
		 Get
			If m_County Is Nothing Then
				 LazyLoadCounty()
			End If
			return m_County
		 End Get
		 Set(ByVal Value As County)
			m_County = Value
		 End Set
	End Property
	''' <summary>
	''' Resolved from FirstDayOfWeekDayID as WeekDayID, so with the default of 2 a fresh instance
	''' loads a WeekDay on first read.
	''' </summary>
	Public Property FirstDayOfWeek() As WeekDay
		 Get
			If m_FirstDayOfWeek Is Nothing Then
				 LazyLoadFirstDayOfWeek()
			End If
			return m_FirstDayOfWeek
		 End Get
		 Set(ByVal Value As WeekDay)
			m_FirstDayOfWeek = Value
		 End Set
	End Property
	''' <summary>
	''' Resolved from RestoredByUserID. With the default 0 the query is skipped and Nothing is
	''' returned on every read.
	''' </summary>
	Public Property RestoredBy() As User
		 Get
			If m_RestoredBy Is Nothing Then
				 LazyLoadRestoredBy()
			End If
			return m_RestoredBy
		 End Get
		 Set(ByVal Value As User)
			m_RestoredBy = Value
		 End Set
	End Property
	''' <summary>
	''' Not cached on read: every Get builds a new facade, runs "[CompanyID]=&lt;id&gt;" and
	''' replaces m_LocationProxy. Each access therefore costs a query and discards any list assigned
	''' through Set. The Set only changes which list RemoveAllLocations and UpdateAllLocations walk.
	''' </summary>
	Public Property Locations() As List(Of Location)
		Get
			Dim db As New Database.LocationFacade
			Dim sWhere As String = "[CompanyID]=" & m_CompanyID.ToString
			m_LocationProxy = db.GetLocationListWhere(sWhere)
			return m_LocationProxy
		End Get
		Set(ByVal Value As List(Of Location))
			m_LocationProxy = Value
		End Set
	End Property

	Private m_District As District = Nothing
	Private m_City As City = Nothing
	Private m_County As County = Nothing
	Private m_FirstDayOfWeek As WeekDay = Nothing
	Private m_RestoredBy As User = Nothing
	''' <summary>
	''' Shared by Locations, OrderLocationsBy and the bulk handlers. It holds the last list loaded
	''' or assigned, not a live view of the table.
	''' </summary>
	Private m_LocationProxy As List(Of Location) = Nothing
#End Region

#Region "Events"

    ''' <summary>
    ''' Raised by Save, Delete and Update with this instance wrapped in CompanyEventArgs. The class
    ''' attaches no handler of its own, so any storage work depends on the subscriber.
    ''' </summary>
    Public Event Create As CompanyEventHandler
    Public Event Remove As CompanyEventHandler
    Public Event Edit As CompanyEventHandler

#End Region

#Region "InitializeClass"

    Private Sub InitializeClass()

    End Sub

#End Region

#Region "CRUD Methods"

	''' <summary>
	''' Strips every character that is not a word character, square bracket or dot before the name
	''' is placed after ORDER BY. For example, "[Legal Name]" becomes "[LegalName]" and "Name,
	''' Email" becomes "NameEmail", so only one column reference can remain. Nothing yields an empty
	''' string.
	''' </summary>
	Private Shared Function CleanOrderColumn(ByVal ColumnName As String) As String
		If ColumnName Is Nothing Then Return String.Empty
		Return System.Text.RegularExpressions.Regex.Replace(ColumnName, "[^\w\[\]\.]", "")
	End Function

	''' <summary>
	''' Accepts only ASC or DESC, ignoring case and surrounding spaces: " desc " returns "DESC". Any
	''' other value, including Nothing, returns an empty string, so no direction keyword is emitted.
	''' </summary>
	Private Shared Function CleanOrderDirection(ByVal ASC As String) As String
		If ASC Is Nothing Then Return String.Empty
		Dim sDirection As String = ASC.Trim().ToUpperInvariant()
		If sDirection = "ASC" OrElse sDirection = "DESC" Then Return sDirection
		Return String.Empty
	End Function

	''' <summary>
	''' Puts the filter and the sort into the single WHERE text that GetLocationListWhere takes.
	''' With CompanyID 7, ColumnName "City" and ASC "asc" it sends "[CompanyID]=7 ORDER BY City
	''' ASC". The sorted result also replaces m_LocationProxy, so later bulk handlers walk it in
	''' this order.
	''' </summary>
	Public Function OrderLocationsBy(ByVal ColumnName As String, ByVal ASC As String) As List(Of Location)
		Dim db As New Database.LocationFacade
		Dim sWhere As String = String.Empty
		sWhere = "[CompanyID]=" & m_CompanyID.ToString & " ORDER BY " & CleanOrderColumn(ColumnName) & " " & CleanOrderDirection(ASC)
		m_LocationProxy = db.GetLocationListWhere(sWhere)
		Return m_LocationProxy
	End Function

    ''' <summary>
    ''' With no subscriber on Create, this call returns without effect; the same holds for Delete
    ''' and Update with their events.
    ''' </summary>
    Public Sub Save()
        RaiseEvent Create(Me, New CompanyEventArgs(Me))
    End Sub
    Public Sub Delete()
        RaiseEvent Remove(Me, New CompanyEventArgs(Me))
    End Sub
    Public Sub Update()
        RaiseEvent Edit(Me, New CompanyEventArgs(Me))
    End Sub
#End Region

#Region "HandleCreateforLocation"

    ''' <summary>
    ''' The sender/LocationEventArgs signature lets this be attached to a Location's event. It
    ''' inserts e.Location exactly as given and does not set its CompanyID from this company.
    ''' </summary>
    Public Sub CreateLocation(ByVal sender As Object, ByVal e As LocationEventArgs)

        Dim db As New Database.LocationFacade
        db.InsertLocation(e.Location)

    End Sub
#End Region

	#Region "CollectionHandlers"
	''' <summary>
	''' Deletes by LocationID only and leaves m_LocationProxy unchanged, so the list still holds the
	''' removed item afterwards.
	''' </summary>
	Public Sub RemoveLocation(ByVal o As Location)

		Dim db As New Database.LocationFacade
		db.DeleteLocation(o.LocationID)
	End Sub
	''' <summary>
	''' Deletes each location in m_LocationProxy with one facade call per item. Because
	''' RemoveLocation never changes the list, ForEach can walk it safely. Read Locations or call
	''' OrderLocationsBy first; otherwise a fresh instance walks the empty list from the constructor
	''' and deletes nothing.
	''' </summary>
	Public Sub RemoveAllLocations()

		m_LocationProxy.ForEach(AddressOf RemoveLocation)
	End Sub
	Public Sub UpdateLocation(ByVal o As Location)

		Dim db As New Database.LocationFacade
		db.UpdateLocation(o)
	End Sub
	''' <summary>
	''' Writes back each location in m_LocationProxy as it currently stands, so edits made to items
	''' of the last loaded list are stored. A Locations read in between would replace those edited
	''' items with freshly loaded ones.
	''' </summary>
	Public Sub UpdateAllLocations()

		m_LocationProxy.ForEach(AddressOf UpdateLocation)
	End Sub
	#End Region

#Region "LazyLoad Methods"

	''' <summary>
	''' Queries only for a positive DistrictID and keeps the first match; FirstOrDefault gives
	''' Nothing for an empty result. The City, County, WeekDay and User loaders below follow the
	''' same steps with their own ID fields.
	''' </summary>
	Private Sub LazyLoadDistrict()
		If m_DistrictID > 0 Then
			Dim db As New Database.DistrictFacade
			Dim sWhere As String = String.Empty
			sWhere = "[DistrictID]=" & m_DistrictID.ToString
			m_District = System.Linq.Enumerable.FirstOrDefault(db.GetDistrictListWhere(sWhere))
		End If
	End Sub
	Private Sub LazyLoadCity()
		If m_CityID > 0 Then
			Dim db As New Database.CityFacade
			Dim sWhere As String = String.Empty
			sWhere = "[CityID]=" & m_CityID.ToString
			m_City = System.Linq.Enumerable.FirstOrDefault(db.GetCityListWhere(sWhere))
		End If
	End Sub
	Private Sub LazyLoadCounty()
		If m_CountyID > 0 Then
			Dim db As New Database.CountyFacade
			Dim sWhere As String = String.Empty
			sWhere = "[CountyID]=" & m_CountyID.ToString
			m_County = System.Linq.Enumerable.FirstOrDefault(db.GetCountyListWhere(sWhere))
		End If
	End Sub
	Private Sub LazyLoadFirstDayOfWeek()
		If m_FirstDayOfWeekDayID > 0 Then
			Dim db As New Database.WeekDayFacade
			Dim sWhere As String = String.Empty
			sWhere = "[WeekDayID]=" & m_FirstDayOfWeekDayID.ToString
			' The week day is looked up by WeekDayID with the value stored in FirstDayOfWeekDayID.
			m_FirstDayOfWeek = System.Linq.Enumerable.FirstOrDefault(db.GetWeekDayListWhere(sWhere))
		End If
	End Sub
	Private Sub LazyLoadRestoredBy()
		If m_RestoredByUserID > 0 Then
			Dim db As New Database.UserFacade
			Dim sWhere As String = String.Empty
			sWhere = "[UserID]=" & m_RestoredByUserID.ToString
			m_RestoredBy = System.Linq.Enumerable.FirstOrDefault(db.GetUserListWhere(sWhere))
		End If
	End Sub

#End Region

#Region "ToString Method"

    ''' <summary>
    ''' Joins name=value pairs with "::", trailing separator included, as in
    ''' "DistrictID=0::Email=--::". Dates use the current culture's format. A Nothing string
    ''' property throws on .ToString, and the Catch turns that into an empty result for the whole
    ''' string.
    ''' </summary>
    Public Overrides Function ToString() As String
        Try
            Dim objSB As New StringBuilder
            objSB.Append("DistrictID=" & Me.DistrictID.ToString & "::")
            objSB.Append("Email=" & Me.Email.ToString & "::")
            objSB.Append("EmployeesSetup=" & Me.EmployeesSetup.ToString & "::")
            objSB.Append("FaxNumber=" & Me.FaxNumber.ToString & "::")
            objSB.Append("FirstDayOfWeekDayID=" & Me.FirstDayOfWeekDayID.ToString & "::")
            objSB.Append("FirstValidPostingDate=" & Me.FirstValidPostingDate.ToString & "::")
            objSB.Append("LastBackedUpDateTime=" & Me.LastBackedUpDateTime.ToString & "::")
            objSB.Append("LegalName=" & Me.LegalName.ToString & "::")
            objSB.Append("Logo=" & Me.Logo.ToString & "::")
            objSB.Append("Name=" & Me.Name.ToString & "::")
            objSB.Append("Number=" & Me.Number.ToString & "::")
            objSB.Append("PhoneNumber=" & Me.PhoneNumber.ToString & "::")
            objSB.Append("PositionsSetup=" & Me.PositionsSetup.ToString & "::")
            objSB.Append("PrintZeroLines=" & Me.PrintZeroLines.ToString & "::")
            objSB.Append("RestoredByUserID=" & Me.RestoredByUserID.ToString & "::")
            objSB.Append("RestoredDateTime=" & Me.RestoredDateTime.ToString & "::")
            objSB.Append("SharedDirectory=" & Me.SharedDirectory.ToString & "::")
            objSB.Append("StartDateTime=" & Me.StartDateTime.ToString & "::")
            objSB.Append("TaxNumber=" & Me.TaxNumber.ToString & "::")
            objSB.Append("TemplateDirectory=" & Me.TemplateDirectory.ToString & "::")
            objSB.Append("UseChangeLog=" & Me.UseChangeLog.ToString & "::")
            objSB.Append("Website=" & Me.Website.ToString & "::")
            objSB.Append("ZipCode=" & Me.ZipCode.ToString & "::")
            objSB.Append("CompanyID=" & Me.CompanyID.ToString & "::")
            objSB.Append("AccountsSetup=" & Me.AccountsSetup.ToString & "::")
            objSB.Append("Address1=" & Me.Address1.ToString & "::")
            objSB.Append("Address2=" & Me.Address2.ToString & "::")
            objSB.Append("AllowReminders=" & Me.AllowReminders.ToString & "::")
            objSB.Append("CityID=" & Me.CityID.ToString & "::")
            objSB.Append("CompanySetup=" & Me.CompanySetup.ToString & "::")
            objSB.Append("CountyID=" & Me.CountyID.ToString & "::")
            objSB.Append("CustomersSetup=" & Me.CustomersSetup.ToString & "::")
            objSB.Append("DateStamp=" & Me.DateStamp.ToString & "::")
            objSB.Append("DepartmentsSetup=" & Me.DepartmentsSetup.ToString & "::")

            Return objSB.ToString
        Catch ex As Exception
            Return ""
        End Try

    End Function

#End Region

End Class
End Namespace
#End Region
