' Holds one applicant record in memory and links it to its related rows through database facade
' classes. Plain fields are filled from defaults, from explicit values or from a schema row, and
' the getters for related objects query the matching facade the first time they are read. The list
' of applications is fetched again on every read, or through OrderApplicationsBy. The bulk remove
' and update methods work on whichever list was fetched or assigned last, so one of those must run
' first. Save, Delete and Update only raise events, and the attached handlers do the work.
Option Explicit On
Imports System.Collections.Generic
Imports System.Text
Imports System.Text.RegularExpressions

Namespace Common.Business
<Serializable()> _
Public Class Applicant

    'Wrapper of TypeSafe Strongly Typed ApplicantRow DataTable
    Private m_ApplicantID As Integer = -1
    ''' <summary>
    ''' Text fields default to "--" rather than Nothing, so a parameterless instance can build its
    ''' ToString output without hitting a null string.
    ''' </summary>
    Private m_Address1 As String = "--"
    Private m_Address2 As String = "--"
    Private m_Address3 As String = "--"
    ''' <summary>
    ''' The date fields default to the literal 1 January 2007, because VB date literals are
    ''' month/day/year. They are placeholders until a constructor or setter replaces them.
    ''' </summary>
    Private m_ApplicationDate As DateTime = #1/1/2007#
    Private m_BirthDate As DateTime = #1/1/2007#
    Private m_CellPhone As String = "--"
    Private m_City As String = "--"
    ''' <summary>
    ''' A foreign key of 0 means no related row, because every lazy loader skips any ID that is not
    ''' above 0.
    ''' </summary>
    Private m_CodeID As Integer = 0
    Private m_Comments As String = "--"
    Private m_DateHired As DateTime = #1/1/2007#
    ''' <summary>
    ''' Now is read as each instance is built. The constructors that take values overwrite it, so
    ''' only the parameterless constructor keeps the creation time.
    ''' </summary>
    Private m_DateStamp As DateTime = Now
    Private m_Degrees As String = "--"
    Private m_DistrictID As Integer = 0
    Private m_Email As String = "--"
    Private m_Exemptions As Integer = 0
    Private m_FaxPhone As String = "--"
    Private m_FirstName As String = "--"
    Private m_GenderTypeID As Integer = 0
    Private m_HomePhone As String = "--"
    Private m_IsMobile As Boolean = False
    Private m_Languages As String = "--"
    Private m_LastName As String = "--"
    Private m_MiddleName As String = "--"
    Private m_Name As String = "--"
    Private m_OfficePhone As String = "--"
    Private m_ReferenceID As Integer = 0
    Private m_TaxNumber As String = "--"
    Private m_VeteranTypeID As Integer = 0
    Private m_Wages As Double = 0.0
    Private m_Zip As String = "--"

    'Foreign Key Object Properties (.NET Lazy Loaded)
    Private m_Code As Business.Code
    Private m_District As Business.District
    Private m_GenderType As Business.GenderType
    Private m_Reference As Business.Reference
    Private m_VeteranType As Business.VeteranType

    'Data Access Proxy: One List(Of Business) for Each 1:M Related Table
    Private m_ApplicationProxy As List(Of Business.Application) = Nothing

#Region "Constructors"

    ''' <summary>
    ''' All fields keep their declared defaults, and the application list starts empty so the bulk
    ''' methods can iterate it without a null check.
    ''' </summary>
    Public Sub New()
        InitializeClass()
        m_ApplicationProxy = New List(Of Business.Application)()
    End Sub

    ''' <summary>
    ''' The values are stored exactly as passed, with no checks, so a Nothing string stays Nothing
    ''' and makes ToString return "". Related objects are not loaded here; their getters load them
    ''' later from the IDs.
    ''' </summary>
    Public Sub New(ByVal ApplicantID As Integer, ByVal Address1 As String, ByVal Address2 As String, ByVal Address3 As String, ByVal ApplicationDate As DateTime, ByVal BirthDate As DateTime, ByVal CellPhone As String, ByVal City As String, ByVal CodeID As Integer, ByVal Comments As String, ByVal DateHired As DateTime, ByVal DateStamp As DateTime, ByVal Degrees As String, ByVal DistrictID As Integer, ByVal Email As String, ByVal Exemptions As Integer, ByVal FaxPhone As String, ByVal FirstName As String, ByVal GenderTypeID As Integer, ByVal HomePhone As String, ByVal IsMobile As Boolean, ByVal Languages As String, ByVal LastName As String, ByVal MiddleName As String, ByVal Name As String, ByVal OfficePhone As String, ByVal ReferenceID As Integer, ByVal TaxNumber As String, ByVal VeteranTypeID As Integer, ByVal Wages As Double, ByVal Zip As String)
        m_ApplicantID = ApplicantID
        m_Address1 = Address1
        m_Address2 = Address2
        m_Address3 = Address3
        m_ApplicationDate = ApplicationDate
        m_BirthDate = BirthDate
        m_CellPhone = CellPhone
        m_City = City
        m_CodeID = CodeID
        m_Comments = Comments
        m_DateHired = DateHired
        m_DateStamp = DateStamp
        m_Degrees = Degrees
        m_DistrictID = DistrictID
        m_Email = Email
        m_Exemptions = Exemptions
        m_FaxPhone = FaxPhone
        m_FirstName = FirstName
        m_GenderTypeID = GenderTypeID
        m_HomePhone = HomePhone
        m_IsMobile = IsMobile
        m_Languages = Languages
        m_LastName = LastName
        m_MiddleName = MiddleName
        m_Name = Name
        m_OfficePhone = OfficePhone
        m_ReferenceID = ReferenceID
        m_TaxNumber = TaxNumber
        m_VeteranTypeID = VeteranTypeID
        m_Wages = Wages
        m_Zip = Zip

        m_ApplicationProxy = New List(Of Business.Application)()
    End Sub

    ''' <summary>
    ''' Copies each typed column of the row into its field, one to one. The row is not kept, so
    ''' later changes to it are not seen here.
    ''' </summary>
    Public Sub New(ByVal row As Schema.ApplicantRow)
        m_ApplicantID = row.ApplicantID
        m_Address1 = row.Address1
        m_Address2 = row.Address2
        m_Address3 = row.Address3
        m_ApplicationDate = row.ApplicationDate
        m_BirthDate = row.BirthDate
        m_CellPhone = row.CellPhone
        m_City = row.City
        m_CodeID = row.CodeID
        m_Comments = row.Comments
        m_DateHired = row.DateHired
        m_DateStamp = row.DateStamp
        m_Degrees = row.Degrees
        m_DistrictID = row.DistrictID
        m_Email = row.Email
        m_Exemptions = row.Exemptions
        m_FaxPhone = row.FaxPhone
        m_FirstName = row.FirstName
        m_GenderTypeID = row.GenderTypeID
        m_HomePhone = row.HomePhone
        m_IsMobile = row.IsMobile
        m_Languages = row.Languages
        m_LastName = row.LastName
        m_MiddleName = row.MiddleName
        m_Name = row.Name
        m_OfficePhone = row.OfficePhone
        m_ReferenceID = row.ReferenceID
        m_TaxNumber = row.TaxNumber
        m_VeteranTypeID = row.VeteranTypeID
        m_Wages = row.Wages
        m_Zip = row.Zip

        m_ApplicationProxy = New List(Of Business.Application)()
    End Sub

#End Region

#Region "Public Properties"

    Public Property ApplicantID() As Integer
        Get
            Return m_ApplicantID
        End Get
        Set(ByVal Value As Integer)
            m_ApplicantID = Value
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

    Public Property Address3() As String
        Get
            Return m_Address3
        End Get
        Set(ByVal Value As String)
            m_Address3 = Value
        End Set
    End Property

    Public Property ApplicationDate() As DateTime
        Get
            Return m_ApplicationDate
        End Get
        Set(ByVal Value As DateTime)
            m_ApplicationDate = Value
        End Set
    End Property

    Public Property BirthDate() As DateTime
        Get
            Return m_BirthDate
        End Get
        Set(ByVal Value As DateTime)
            m_BirthDate = Value
        End Set
    End Property

    Public Property CellPhone() As String
        Get
            Return m_CellPhone
        End Get
        Set(ByVal Value As String)
            m_CellPhone = Value
        End Set
    End Property

    Public Property City() As String
        Get
            Return m_City
        End Get
        Set(ByVal Value As String)
            m_City = Value
        End Set
    End Property

    ''' <summary>
    ''' Changing CodeID leaves m_Code untouched, so a Code already loaded stays until the Code
    ''' property is set. The same holds for the other ID and object pairs.
    ''' </summary>
    Public Property CodeID() As Integer
        Get
            Return m_CodeID
        End Get
        Set(ByVal Value As Integer)
            m_CodeID = Value
        End Set
    End Property

    Public Property Comments() As String
        Get
            Return m_Comments
        End Get
        Set(ByVal Value As String)
            m_Comments = Value
        End Set
    End Property

    Public Property DateHired() As DateTime
        Get
            Return m_DateHired
        End Get
        Set(ByVal Value As DateTime)
            m_DateHired = Value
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

    Public Property Degrees() As String
        Get
            Return m_Degrees
        End Get
        Set(ByVal Value As String)
            m_Degrees = Value
        End Set
    End Property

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

    Public Property Exemptions() As Integer
        Get
            Return m_Exemptions
        End Get
        Set(ByVal Value As Integer)
            m_Exemptions = Value
        End Set
    End Property

    Public Property FaxPhone() As String
        Get
            Return m_FaxPhone
        End Get
        Set(ByVal Value As String)
            m_FaxPhone = Value
        End Set
    End Property

    Public Property FirstName() As String
        Get
            Return m_FirstName
        End Get
        Set(ByVal Value As String)
            m_FirstName = Value
        End Set
    End Property

    Public Property GenderTypeID() As Integer
        Get
            Return m_GenderTypeID
        End Get
        Set(ByVal Value As Integer)
            m_GenderTypeID = Value
        End Set
    End Property

    Public Property HomePhone() As String
        Get
            Return m_HomePhone
        End Get
        Set(ByVal Value As String)
            m_HomePhone = Value
        End Set
    End Property

    Public Property IsMobile() As Boolean
        Get
            Return m_IsMobile
        End Get
        Set(ByVal Value As Boolean)
            m_IsMobile = Value
        End Set
    End Property

    Public Property Languages() As String
        Get
            Return m_Languages
        End Get
        Set(ByVal Value As String)
            m_Languages = Value
        End Set
    End Property

    Public Property LastName() As String
        Get
            Return m_LastName
        End Get
        Set(ByVal Value As String)
            m_LastName = Value
        End Set
    End Property

    Public Property MiddleName() As String
        Get
            Return m_MiddleName
        End Get
        Set(ByVal Value As String)
            m_MiddleName = Value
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

    Public Property OfficePhone() As String
        Get
            Return m_OfficePhone
        End Get
        Set(ByVal Value As String)
            m_OfficePhone = Value
        End Set
    End Property

    Public Property ReferenceID() As Integer
        Get
            Return m_ReferenceID
        End Get
        Set(ByVal Value As Integer)
            m_ReferenceID = Value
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

    Public Property VeteranTypeID() As Integer
        Get
            Return m_VeteranTypeID
        End Get
        Set(ByVal Value As Integer)
            m_VeteranTypeID = Value
        End Set
    End Property

    Public Property Wages() As Double
        Get
            Return m_Wages
        End Get
        Set(ByVal Value As Double)
            m_Wages = Value
        End Set
    End Property

    Public Property Zip() As String
        Get
            Return m_Zip
        End Get
        Set(ByVal Value As String)
            m_Zip = Value
        End Set
    End Property

    ''' <summary>
    ''' On first read with CodeID 5, LazyLoadCode fills m_Code, and later reads return that object
    ''' without querying.
    ''' </summary>
    Public Property Code() As Business.Code
        Get
            If m_Code Is Nothing Then
                LazyLoadCode()
            End If
            Return m_Code
        End Get
        Set(ByVal Value As Business.Code)
            ' Assigning Nothing here makes the next read load again from CodeID.
            m_Code = Value
        End Set
    End Property

    ''' <summary>
    ''' Loads in the same way as Code, using DistrictID and the district facade.
    ''' </summary>
    Public Property District() As Business.District
        Get
            If m_District Is Nothing Then
                LazyLoadDistrict()
            End If
            Return m_District
        End Get
        Set(ByVal Value As Business.District)
            m_District = Value
        End Set
    End Property

    Public Property GenderType() As Business.GenderType
        Get
            If m_GenderType Is Nothing Then
                LazyLoadGenderType()
            End If
            Return m_GenderType
        End Get
        Set(ByVal Value As Business.GenderType)
            m_GenderType = Value
        End Set
    End Property

    Public Property Reference() As Business.Reference
        Get
            If m_Reference Is Nothing Then
                LazyLoadReference()
            End If
            Return m_Reference
        End Get
        Set(ByVal Value As Business.Reference)
            m_Reference = Value
        End Set
    End Property

    Public Property VeteranType() As Business.VeteranType
        Get
            If m_VeteranType Is Nothing Then
                LazyLoadVeteranType()
            End If
            Return m_VeteranType
        End Get
        Set(ByVal Value As Business.VeteranType)
            m_VeteranType = Value
        End Set
    End Property

    ''' <summary>
    ''' The getter never returns a cached list. Every read builds a new facade and query, e.g.
    ''' ApplicantID 12 gives "[ApplicantID]=12", and the result replaces m_ApplicationProxy.
    ''' </summary>
    Public Property Applications() As List(Of Business.Application)
        Get
            Dim facade As Database.ApplicationFacade = New Database.ApplicationFacade()

            Dim qualifier As String = "[ApplicantID]=" + m_ApplicantID.ToString()
            m_ApplicationProxy = facade.GetApplicationListWhere(qualifier)
            Return m_ApplicationProxy

        End Get
        Set(ByVal Value As List(Of Business.Application))
            ' A list assigned here is used by the bulk remove and update methods, but the next
            ' read of Applications overwrites it.
            m_ApplicationProxy = Value
        End Set
    End Property

#End Region

#Region "Custom Events"

    'CRUD Events
    Public Event Create As ApplicantEventHandler
    ''' <summary>
    ''' These events are the only work Save, Delete and Update do. With no handler attached,
    ''' RaiseEvent does nothing and nothing is stored.
    ''' </summary>
    Public Event Remove As ApplicantEventHandler
    Public Event Edit As ApplicantEventHandler

#End Region

#Region "Class Methods"

    ' Any initialization
    Private Sub InitializeClass()
    End Sub

    ' Orders list of 1:M Applications based on parameters
    Public Function OrderApplicationsBy(ByVal ColumnName As String, ByVal ASC As String) As List(Of Business.Application)
        ' Same query as the Applications getter, but it can append an ORDER BY clause. The result
        ' also replaces m_ApplicationProxy.
        Dim facade As Database.ApplicationFacade = New Database.ApplicationFacade()

        Dim qualifier As String = String.Empty
        Dim orderClause As String = String.Empty
        ' The column must be a single word of letters, digits or underscores, optionally in
        ' brackets, such as "DateStamp" or "[DateStamp]". A name with spaces, dots or other
        ' punctuation adds no ordering at all.
        If [ColumnName] IsNot Nothing AndAlso Regex.IsMatch([ColumnName], "^\[?\w+\]?$") Then
            orderClause = " ORDER BY " + [ColumnName]
            ' The direction is added only when it trims to ASC or DESC in any letter case. The
            ' trimmed text keeps its original case, so " desc " appends "desc", and any other
            ' value leaves the direction out.
            If [ASC] IsNot Nothing AndAlso (String.Equals([ASC].Trim(), "ASC", StringComparison.OrdinalIgnoreCase) OrElse String.Equals([ASC].Trim(), "DESC", StringComparison.OrdinalIgnoreCase)) Then
                orderClause = orderClause + " " + [ASC].Trim()
            End If
        End If
        ' For example, ApplicantID 5, column "[DateStamp]" and " desc " give "[ApplicantID]=5
        ' ORDER BY [DateStamp] desc". An invalid column gives just "[ApplicantID]=5".
        qualifier = "[ApplicantID]=" + m_ApplicantID.ToString() + orderClause

        m_ApplicationProxy = facade.GetApplicationListWhere(qualifier)
        Return m_ApplicationProxy
    End Function

    'Save Applicant
    Public Sub Save()
        ' The event arguments wrap this instance, so handlers read the current field values when
        ' they run.
        RaiseEvent Create(Me, New ApplicantEventArgs(Me))
    End Sub

    'Delete Applicant
    Public Sub Delete()
        RaiseEvent Remove(Me, New ApplicantEventArgs(Me))
    End Sub

    'Update Applicant
    Public Sub Update()
        RaiseEvent Edit(Me, New ApplicantEventArgs(Me))
    End Sub

#Region "Composite Methods"

    ''' <summary>
    ''' Takes the sender and ApplicationEventArgs that Application.Save passes with RaiseEvent
    ''' Create, so it can be attached to that event. It inserts e.Application through a new facade.
    ''' </summary>
    Public Sub CreateApplication(ByVal sender As Object, ByVal e As ApplicationEventArgs)
        'Insert the new Application
        Dim facade As Database.ApplicationFacade = New Database.ApplicationFacade()
        facade.InsertApplication(e.Application)
    End Sub

    ''' <summary>
    ''' Deletes by ApplicationID only, so the other fields of o do not matter. Passing Nothing fails
    ''' when the ID is read.
    ''' </summary>
    Public Sub RemoveApplication(ByVal o As Business.Application)
        Dim facade As Database.ApplicationFacade = New Database.ApplicationFacade()
        facade.DeleteApplication(o.ApplicationID)
    End Sub

    Public Sub RemoveAllApplications()
        ' Works only on the list last fetched or assigned. A fresh instance has an empty list, so
        ' nothing is deleted until Applications or OrderApplicationsBy has run. The deleted items
        ' stay in the list afterwards.
        m_ApplicationProxy.ForEach(AddressOf RemoveApplication)
    End Sub

    Public Sub UpdateApplication(ByVal o As Business.Application)
        Dim facade As Database.ApplicationFacade = New Database.ApplicationFacade()
        facade.UpdateApplication(o)
    End Sub

    Public Sub UpdateAllApplications()
        ' Sends each application in the current list to the facade's update. Like
        ' RemoveAllApplications, it needs the list loaded or assigned first.
        m_ApplicationProxy.ForEach(AddressOf UpdateApplication)
    End Sub


#End Region

#Region "LazyLoad Methods"

    ''' <summary>
    ''' Loads only for an ID above 0 and takes the first result. An ID with no matching
    ''' row leaves Code as Nothing.
    ''' </summary>
    Private Sub LazyLoadCode()
        ' Load Business Instance if corresponding FK is present
        If m_CodeID > 0 Then
            ' A new facade is built for each load, so nothing is shared between calls.
            Dim facade As Database.CodeFacade = New Database.CodeFacade()
            Dim qualifier As String = "[CodeID]=" + m_CodeID.ToString()
            m_Code = System.Linq.Enumerable.FirstOrDefault(facade.GetCodeListWhere(qualifier))
        End If
    End Sub

    ''' <summary>
    ''' Follows the same pattern as LazyLoadCode: it loads only for an ID above 0, takes the first
    ''' match and leaves Nothing when there is none.
    ''' </summary>
    Private Sub LazyLoadDistrict()
        ' Load Business Instance if corresponding FK is present
        If m_DistrictID > 0 Then
            Dim facade As Database.DistrictFacade = New Database.DistrictFacade()
            Dim qualifier As String = "[DistrictID]=" + m_DistrictID.ToString()
            m_District = System.Linq.Enumerable.FirstOrDefault(facade.GetDistrictListWhere(qualifier))
        End If
    End Sub

    ''' <summary>
    ''' Same pattern, keyed on GenderTypeID.
    ''' </summary>
    Private Sub LazyLoadGenderType()
        ' Load Business Instance if corresponding FK is present
        If m_GenderTypeID > 0 Then
            Dim facade As Database.GenderTypeFacade = New Database.GenderTypeFacade()
            Dim qualifier As String = "[GenderTypeID]=" + m_GenderTypeID.ToString()
            m_GenderType = System.Linq.Enumerable.FirstOrDefault(facade.GetGenderTypeListWhere(qualifier))
        End If
    End Sub

    ''' <summary>
    ''' Same pattern, keyed on ReferenceID.
    ''' </summary>
    Private Sub LazyLoadReference()
        ' Load Business Instance if corresponding FK is present
        If m_ReferenceID > 0 Then
            Dim facade As Database.ReferenceFacade = New Database.ReferenceFacade()
            Dim qualifier As String = "[ReferenceID]=" + m_ReferenceID.ToString()
            m_Reference = System.Linq.Enumerable.FirstOrDefault(facade.GetReferenceListWhere(qualifier))
        End If
    End Sub

    ''' <summary>
    ''' Same pattern, keyed on VeteranTypeID.
    ''' </summary>
    Private Sub LazyLoadVeteranType()
        ' Load Business Instance if corresponding FK is present
        If m_VeteranTypeID > 0 Then
            Dim facade As Database.VeteranTypeFacade = New Database.VeteranTypeFacade()
            Dim qualifier As String = "[VeteranTypeID]=" + m_VeteranTypeID.ToString()
            m_VeteranType = System.Linq.Enumerable.FirstOrDefault(facade.GetVeteranTypeListWhere(qualifier))
        End If
    End Sub

#End Region

    ' Allows the Business to be displayed as String in Debugger & ListBox controls
    Public Overrides Function ToString() As String
        ' Builds one string of name=value pairs, each ending in "::", including the last. A
        ' default instance starts "ApplicantID=-1::Address1=--::".
        Try
            Dim s As StringBuilder = New StringBuilder()

            s.Append("ApplicantID=" + ApplicantID.ToString() + "::")
            ' If any text field is Nothing, calling ToString on it throws a
            ' NullReferenceException, which the Catch absorbs. The whole result is then "" rather
            ' than a partial string.
            s.Append("Address1=" + Address1.ToString() + "::")
            s.Append("Address2=" + Address2.ToString() + "::")
            s.Append("Address3=" + Address3.ToString() + "::")
            ' DateTime and Double values are formatted with the current culture, so the output
            ' differs between machines.
            s.Append("ApplicationDate=" + ApplicationDate.ToString() + "::")
            s.Append("BirthDate=" + BirthDate.ToString() + "::")
            s.Append("CellPhone=" + CellPhone.ToString() + "::")
            s.Append("City=" + Me.City.ToString() + "::")
            s.Append("CodeID=" + CodeID.ToString() + "::")
            s.Append("Comments=" + Comments.ToString() + "::")
            s.Append("DateHired=" + DateHired.ToString() + "::")
            s.Append("DateStamp=" + DateStamp.ToString() + "::")
            s.Append("Degrees=" + Degrees.ToString() + "::")
            s.Append("DistrictID=" + DistrictID.ToString() + "::")
            s.Append("Email=" + Email.ToString() + "::")
            s.Append("Exemptions=" + Exemptions.ToString() + "::")
            s.Append("FaxPhone=" + FaxPhone.ToString() + "::")
            s.Append("FirstName=" + FirstName.ToString() + "::")
            s.Append("GenderTypeID=" + GenderTypeID.ToString() + "::")
            s.Append("HomePhone=" + HomePhone.ToString() + "::")
            s.Append("IsMobile=" + IsMobile.ToString() + "::")
            s.Append("Languages=" + Languages.ToString() + "::")
            s.Append("LastName=" + LastName.ToString() + "::")
            s.Append("MiddleName=" + MiddleName.ToString() + "::")
            s.Append("Name=" + Name.ToString() + "::")
            s.Append("OfficePhone=" + OfficePhone.ToString() + "::")
            s.Append("ReferenceID=" + ReferenceID.ToString() + "::")
            s.Append("TaxNumber=" + TaxNumber.ToString() + "::")
            s.Append("VeteranTypeID=" + VeteranTypeID.ToString() + "::")
            s.Append("Wages=" + Wages.ToString() + "::")
            s.Append("Zip=" + Zip.ToString() + "::")

            Return s.ToString()

        Catch ex As Exception
            'Trap error here
        End Try
        ' Reached only when an exception was caught. The caller cannot tell a failure from an
        ' empty record.
        Return ""
    End Function

#End Region

End Class
End Namespace
