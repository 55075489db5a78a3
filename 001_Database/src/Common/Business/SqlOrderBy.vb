Imports Microsoft.VisualBasic
Imports System
Imports System.Collections.Generic
Imports Database
Imports System.Text
Imports System.Text.RegularExpressions

Namespace Common.Business
    ''' <summary>
    ''' Builds a safe ORDER BY suffix from a column name and a sort direction
    ''' </summary>
    Friend Module SqlOrderBy
        ''' <summary>
        ''' Never returns Nothing, so callers can always append the result without checking it.
        ''' </summary>
        Friend Function Build(ByVal ColumnName As String, ByVal Direction As String) As String
            ' Only a bare identifier such as LastName or a bracketed name such as [Last Name]
            ' passes. Anything else yields an empty suffix, so the caller gets an unsorted list
            ' instead of an error. That includes Nothing, dotted names, and text containing
            ' quotes, semicolons or nested brackets.
            If ColumnName Is Nothing OrElse Not Regex.IsMatch(ColumnName, "^(\[[A-Za-z0-9_ ]+\]|[A-Za-z_][A-Za-z0-9_]*)$") Then
                Return ""
            End If
            Dim dir As String = "ASC"
            ' Any direction other than DESC falls back to ASC. DESC is matched in any case and
            ' after trimming spaces. Trim of Nothing gives an empty string, so a missing direction
            ' also sorts ascending.
            If String.Equals(Trim(Direction), "DESC", StringComparison.OrdinalIgnoreCase) Then
                dir = "DESC"
            End If
            ' The leading space matters because the suffix is appended directly to a WHERE
            ' condition. For example, Build("[Last Name]", " desc ") gives " ORDER BY [Last Name]
            ' DESC", and the whole clause becomes "[DistrictID]=7 ORDER BY [Last Name] DESC".
            Return " ORDER BY " & ColumnName & " " & dir
        End Function
    End Module

    ''' <summary>
    ''' This class is used to represent a District
    ''' </summary>
    <Serializable()> _
        Public Class District

#Region "Private Member Variables "
        ''' <summary>
        ''' -1 marks a District not yet stored. Until it gets a real ID, child lists are queried
        ''' with "[DistrictID]=-1".
        ''' </summary>
        Private m_DistrictID As Integer = -1
        ''' <summary>
        ''' The default of 0 keeps LazyLoadCountry from querying until a real CountryID is set.
        ''' </summary>
        Private m_CountryID As Integer = 0
        Private m_Name As String = "--"
        Private m_ShortName As String = "--"

        Private m_Country As Country
        ''' <summary>
        ''' Every constructor replaces these Nothing values with empty lists. The RemoveAll and
        ''' UpdateAll methods rely on the lists never being Nothing.
        ''' </summary>
        Private m_CompanyProxy As List(Of Company) = Nothing
        Private m_ApplicantProxy As List(Of Applicant) = Nothing
        Private m_EmployeeProxy As List(Of Employee) = Nothing
#End Region
#Region "Public Constructors"
        Public Sub New()
            ' InitializeClass is called only from this constructor. Anything added to it will not
            ' run when a District is built from values or from a row.
            InitializeClass()
            ' initialize Company List Proxy
            m_CompanyProxy = New List(Of Company)
            ' initialize Applicant List Proxy
            m_ApplicantProxy = New List(Of Applicant)
            ' initialize Employee List Proxy
            m_EmployeeProxy = New List(Of Employee)
        End Sub
        Public Sub New(ByVal DistrictID As Integer, ByVal CountryID As Integer, ByVal Name As String, ByVal ShortName As String)
            m_DistrictID = DistrictID
            m_CountryID = CountryID
            m_Name = Name
            m_ShortName = ShortName
            ' initialize Company List Proxy
            m_CompanyProxy = New List(Of Company)
            ' initialize Applicant List Proxy
            m_ApplicantProxy = New List(Of Applicant)
            ' initialize Employee List Proxy
            m_EmployeeProxy = New List(Of Employee)
        End Sub
        Public Sub New(ByVal row As Schema.DistrictRow)
            m_DistrictID = row.DistrictID
            m_CountryID = row.CountryID
            m_Name = row.Name
            m_ShortName = row.ShortName
            ' initialize Company List Proxy
            m_CompanyProxy = New List(Of Company)
            ' initialize Applicant List Proxy
            m_ApplicantProxy = New List(Of Applicant)
            ' initialize Employee List Proxy
            m_EmployeeProxy = New List(Of Employee)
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
        Public Property CountryID() As Integer
            Get
                Return m_CountryID
            End Get
            Set(ByVal Value As Integer)
                m_CountryID = Value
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
        Public Property ShortName() As String
            Get
                Return m_ShortName
            End Get
            Set(ByVal Value As String)
                m_ShortName = Value
            End Set
        End Property
        Public Property Country() As Country
            Get
                ' Loads only while no Country is held. Assigning a Country does not change
                ' CountryID, so the object and the ID can disagree.
                If m_Country Is Nothing Then
                    LazyLoadCountry()
                End If
                Return m_Country
            End Get
            Set(ByVal Value As Country)
                m_Country = Value
            End Set
        End Property
        ''' <summary>
        ''' Represents Companies collection
        ''' </summary>
        Public Property Companies() As List(Of Company)
            Get
                ' Every read queries the database again and overwrites any list assigned through
                ' the setter. An assigned list is therefore only seen by the RemoveAll and
                ' UpdateAll methods until the next read.
                Dim dbProxy As New CompanyFacade
                Dim WhereClause As String = "[DistrictID]=" & m_DistrictID.ToString
                ' get the corresponding list of Company
                m_CompanyProxy = dbProxy.GetCompanyListWhere(WhereClause)
                Return m_CompanyProxy
            End Get
            Set(ByVal Value As List(Of Company))
                m_CompanyProxy = Value
            End Set
        End Property
        ''' <summary>
        ''' Represents Applicants collection
        ''' </summary>
        Public Property Applicants() As List(Of Applicant)
            Get
                Dim dbProxy As New ApplicantFacade
                Dim WhereClause As String = "[DistrictID]=" & m_DistrictID.ToString
                ' get the corresponding list of Applicant
                m_ApplicantProxy = dbProxy.GetApplicantListWhere(WhereClause)
                Return m_ApplicantProxy
            End Get
            Set(ByVal Value As List(Of Applicant))
                m_ApplicantProxy = Value
            End Set
        End Property
        ''' <summary>
        ''' Represents Employees collection
        ''' </summary>
        Public Property Employees() As List(Of Employee)
            Get
                Dim dbProxy As New EmployeeFacade
                Dim WhereClause As String = "[DistrictID]=" & m_DistrictID.ToString
                ' get the corresponding list of Employee
                m_EmployeeProxy = dbProxy.GetEmployeeListWhere(WhereClause)
                Return m_EmployeeProxy
            End Get
            Set(ByVal Value As List(Of Employee))
                m_EmployeeProxy = Value
            End Set
        End Property
#End Region
#Region "Events ..."
        Public Event Create As DistrictEventHandler
        Public Event Remove As DistrictEventHandler
        Public Event Edit As DistrictEventHandler
#End Region
#Region "Local Business Methods"
        Private Sub InitializeClass()
        End Sub
        ''' <summary>
        ''' Get Companies collection and sort with given ColumnName and order ASC(ending) 
        ''' </summary>
        Public Function OrderCompaniesBy(ColumnName As String, ASC As String) As List(Of Company)
            Dim dbProxy As New CompanyFacade
            Dim WhereClause As String = ""
            ' Replaces the held Company list with the sorted result, so a following
            ' RemoveAllCompanies or UpdateAllCompanies works on exactly these rows.
            WhereClause = "[DistrictID]=" & m_DistrictID.ToString & SqlOrderBy.Build(ColumnName, ASC)
            ' get the corresponding list of Company
            m_CompanyProxy = dbProxy.GetCompanyListWhere(WhereClause)
            Return m_CompanyProxy
        End Function
        ''' <summary>
        ''' Get Applicants collection and sort with given ColumnName and order ASC(ending) 
        ''' </summary>
        Public Function OrderApplicantsBy(ColumnName As String, ASC As String) As List(Of Applicant)
            Dim dbProxy As New ApplicantFacade
            Dim WhereClause As String = ""
            WhereClause = "[DistrictID]=" & m_DistrictID.ToString & SqlOrderBy.Build(ColumnName, ASC)
            ' get the corresponding list of Applicant
            m_ApplicantProxy = dbProxy.GetApplicantListWhere(WhereClause)
            Return m_ApplicantProxy
        End Function
        ''' <summary>
        ''' Get Employees collection and sort with given ColumnName and order ASC(ending) 
        ''' </summary>
        Public Function OrderEmployeesBy(ColumnName As String, ASC As String) As List(Of Employee)
            Dim dbProxy As New EmployeeFacade
            Dim WhereClause As String = ""
            WhereClause = "[DistrictID]=" & m_DistrictID.ToString & SqlOrderBy.Build(ColumnName, ASC)
            ' get the corresponding list of Employee
            m_EmployeeProxy = dbProxy.GetEmployeeListWhere(WhereClause)
            Return m_EmployeeProxy
        End Function
        ''' <summary>
        ''' use while creating a new District
        ''' </summary>
        Public Sub Save()
            ' Nothing is written here. The District is stored only if a handler is attached to
            ' Create; with no handler attached, RaiseEvent does nothing.
            RaiseEvent Create(Me, New DistrictEventArgs(Me))
        End Sub
        ''' <summary>
        ''' use while deleting a existing District
        ''' </summary>
        Public Sub Delete()
            RaiseEvent Remove(Me, New DistrictEventArgs(Me))
        End Sub
        ''' <summary>
        ''' use while updating a existing District
        ''' </summary>
        Public Sub Update()
            RaiseEvent Edit(Me, New DistrictEventArgs(Me))
        End Sub
#End Region
#Region "Child Collection Proxy Methods"
#Region "Company Child Collection"
        ''' <summary>
        ''' use while creating a new Company
        ''' </summary>
        Public Sub CreateCompany(sender As Object, e As CompanyEventArgs)
            ' Takes sender and event args, unlike the Remove and Update methods, so it can be
            ' attached as an event handler. The others take the item itself so they fit
            ' List.ForEach.
            Dim dbProxy As New CompanyFacade
            dbProxy.InsertCompany(e.Company)
        End Sub
        ''' <summary>
        ''' use while deleting a existing Company
        ''' </summary>
        Public Sub RemoveCompany(o As Company)
            Dim dbProxy As New CompanyFacade
            dbProxy.DeleteCompany(o.CompanyID)
        End Sub
        ''' <summary>
        ''' use while deleting all the loaded Companies
        ''' </summary>
        Public Sub RemoveAllCompanies()
            ' Works only on the list last loaded or assigned, not on what is currently in the
            ' database. A new District starts with an empty list, so nothing is deleted until
            ' Companies or OrderCompaniesBy has been read. Rows are deleted one at a time and the
            ' list keeps its items afterwards.
            m_CompanyProxy.ForEach(AddressOf Me.RemoveCompany)
        End Sub
        ''' <summary>
        ''' use while updating a existing Company 
        ''' </summary>
        Public Sub UpdateCompany(o As Company)
            Dim dbProxy As New CompanyFacade
            dbProxy.UpdateCompany(o)
        End Sub
        ''' <summary>
        ''' use while updating all the loaded Companies 
        ''' </summary>
        Public Sub UpdateAllCompanies()
            m_CompanyProxy.ForEach(AddressOf Me.UpdateCompany)
        End Sub
#End Region
#Region "Applicant Child Collection"
        ''' <summary>
        ''' use while creating a new Applicant
        ''' </summary>
        Public Sub CreateApplicant(sender As Object, e As ApplicantEventArgs)
            Dim dbProxy As New ApplicantFacade
            dbProxy.InsertApplicant(e.Applicant)
        End Sub
        ''' <summary>
        ''' use while deleting a existing Applicant
        ''' </summary>
        Public Sub RemoveApplicant(o As Applicant)
            Dim dbProxy As New ApplicantFacade
            dbProxy.DeleteApplicant(o.ApplicantID)
        End Sub
        ''' <summary>
        ''' use while deleting all the loaded Applicants
        ''' </summary>
        Public Sub RemoveAllApplicants()
            m_ApplicantProxy.ForEach(AddressOf Me.RemoveApplicant)
        End Sub
        ''' <summary>
        ''' use while updating a existing Applicant 
        ''' </summary>
        Public Sub UpdateApplicant(o As Applicant)
            Dim dbProxy As New ApplicantFacade
            dbProxy.UpdateApplicant(o)
        End Sub
        ''' <summary>
        ''' use while updating all the loaded Applicants 
        ''' </summary>
        Public Sub UpdateAllApplicants()
            m_ApplicantProxy.ForEach(AddressOf Me.UpdateApplicant)
        End Sub
#End Region
#Region "Employee Child Collection"
        ''' <summary>
        ''' use while creating a new Employee
        ''' </summary>
        Public Sub CreateEmployee(sender As Object, e As EmployeeEventArgs)
            Dim dbProxy As New EmployeeFacade
            dbProxy.InsertEmployee(e.Employee)
        End Sub
        ''' <summary>
        ''' use while deleting a existing Employee
        ''' </summary>
        Public Sub RemoveEmployee(o As Employee)
            Dim dbProxy As New EmployeeFacade
            dbProxy.DeleteEmployee(o.EmployeeID)
        End Sub
        ''' <summary>
        ''' use while deleting all the loaded Employees
        ''' </summary>
        Public Sub RemoveAllEmployees()
            m_EmployeeProxy.ForEach(AddressOf Me.RemoveEmployee)
        End Sub
        ''' <summary>
        ''' use while updating a existing Employee 
        ''' </summary>
        Public Sub UpdateEmployee(o As Employee)
            Dim dbProxy As New EmployeeFacade
            dbProxy.UpdateEmployee(o)
        End Sub
        ''' <summary>
        ''' use while updating all the loaded Employees 
        ''' </summary>
        Public Sub UpdateAllEmployees()
            m_EmployeeProxy.ForEach(AddressOf Me.UpdateEmployee)
        End Sub
#End Region
#End Region
#Region "Lazy Loading"
        Private Sub LazyLoadCountry()
            ' A CountryID of zero or less, including the default, skips the lookup and leaves
            ' Country as Nothing. The property getter then tries again on every read.
            If m_CountryID > 0 Then
                'create a instance of Lookup TableDB class
                Dim dbProxy As New CountryFacade
                Dim WhereClause As String = "[CountryID]=" & m_CountryID.ToString
                'get matched Country
                m_Country = System.Linq.Enumerable.FirstOrDefault(dbProxy.GetCountryListWhere(WhereClause))
            End If
        End Sub
#End Region
#Region "ToString"
        ''' <summary>
        ''' Represents this object instance in string
        ''' </summary>
        Public Overrides Function ToString() As String
            ' Any exception while building the text makes the whole result an empty string rather
            ' than a partial one. For example, a Name of Nothing fails on ToString. Sample output:
            ' "DistrictID=7::CountryID=2::Name=North::ShortName=N::".
            Try
                ' prepare a string builder
                Dim builder As New StringBuilder

                ' append the values
                builder.Append("DistrictID=" & Me.DistrictID.ToString & "::")
                builder.Append("CountryID=" & Me.CountryID.ToString & "::")
                builder.Append("Name=" & Me.Name.ToString & "::")
                builder.Append("ShortName=" & Me.ShortName.ToString & "::")
                Return builder.ToString

            Catch ex As Exception
                Return ""
            End Try
        End Function
#End Region
    End Class

    ''' <summary>
    ''' This class is used to represent a Document
    ''' </summary>
    <Serializable()> _
        Public Class Document

#Region "Private Member Variables "
        ''' <summary>
        ''' A Document points to one DocumentType and one Employee by ID and owns its Log records.
        ''' -1 marks a Document not yet stored.
        ''' </summary>
        Private m_DocumentID As Integer = -1
        Private m_Comments As String = "--"
        ''' <summary>
        ''' These placeholder dates stay in place after the parameterless constructor until
        ''' DateStamp and ExpirationDate are set.
        ''' </summary>
        Private m_DateStamp As Date = #1/1/2008#
        Private m_DocumentTypeID As Integer = 0
        ''' <summary>
        ''' The default of 0 means Employee stays Nothing, since LazyLoadEmployee only queries for
        ''' IDs above zero.
        ''' </summary>
        Private m_EmployeeID As Integer = 0
        Private m_ExpirationDate As Date = #1/1/2008#
        Private m_FileURL As String = "--"
        Private m_IsValid As Boolean = False
        Private m_IsVoid As Boolean = False
        Private m_Name As String = "--"
        Private m_Number As String = "--"

        Private m_DocumentType As DocumentType
        Private m_Employee As Employee
        Private m_LogProxy As List(Of Log) = Nothing
#End Region
#Region "Public Constructors"
        Public Sub New()
            ' InitializeClass runs only here, not in the value or row constructors.
            InitializeClass()
            ' initialize Log List Proxy
            m_LogProxy = New List(Of Log)
        End Sub
        Public Sub New(ByVal DocumentID As Integer, ByVal Comments As String, ByVal DateStamp As Date, ByVal DocumentTypeID As Integer, ByVal EmployeeID As Integer, ByVal ExpirationDate As Date, ByVal FileURL As String, ByVal IsValid As Boolean, ByVal IsVoid As Boolean, ByVal Name As String, ByVal Number As String)
            m_DocumentID = DocumentID
            m_Comments = Comments
            m_DateStamp = DateStamp
            m_DocumentTypeID = DocumentTypeID
            m_EmployeeID = EmployeeID
            m_ExpirationDate = ExpirationDate
            m_FileURL = FileURL
            m_IsValid = IsValid
            m_IsVoid = IsVoid
            m_Name = Name
            m_Number = Number
            ' initialize Log List Proxy
            m_LogProxy = New List(Of Log)
        End Sub
        Public Sub New(ByVal row As Schema.DocumentRow)
            m_DocumentID = row.DocumentID
            m_Comments = row.Comments
            m_DateStamp = row.DateStamp
            m_DocumentTypeID = row.DocumentTypeID
            m_EmployeeID = row.EmployeeID
            m_ExpirationDate = row.ExpirationDate
            m_FileURL = row.FileURL
            m_IsValid = row.IsValid
            m_IsVoid = row.IsVoid
            m_Name = row.Name
            m_Number = row.Number
            ' initialize Log List Proxy
            m_LogProxy = New List(Of Log)
        End Sub
#End Region
#Region "Public Properties"
        Public Property DocumentID() As Integer
            Get
                Return m_DocumentID
            End Get
            Set(ByVal Value As Integer)
                m_DocumentID = Value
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
        Public Property DateStamp() As Date
            Get
                Return m_DateStamp
            End Get
            Set(ByVal Value As Date)
                m_DateStamp = Value
            End Set
        End Property
        Public Property DocumentTypeID() As Integer
            Get
                Return m_DocumentTypeID
            End Get
            Set(ByVal Value As Integer)
                m_DocumentTypeID = Value
            End Set
        End Property
        Public Property EmployeeID() As Integer
            Get
                Return m_EmployeeID
            End Get
            Set(ByVal Value As Integer)
                m_EmployeeID = Value
            End Set
        End Property
        Public Property ExpirationDate() As Date
            Get
                Return m_ExpirationDate
            End Get
            Set(ByVal Value As Date)
                m_ExpirationDate = Value
            End Set
        End Property
        Public Property FileURL() As String
            Get
                Return m_FileURL
            End Get
            Set(ByVal Value As String)
                m_FileURL = Value
            End Set
        End Property
        Public Property IsValid() As Boolean
            Get
                Return m_IsValid
            End Get
            Set(ByVal Value As Boolean)
                m_IsValid = Value
            End Set
        End Property
        Public Property IsVoid() As Boolean
            Get
                Return m_IsVoid
            End Get
            Set(ByVal Value As Boolean)
                m_IsVoid = Value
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
        Public Property DocumentType() As DocumentType
            Get
                If m_DocumentType Is Nothing Then
                    LazyLoadDocumentType()
                End If
                Return m_DocumentType
            End Get
            Set(ByVal Value As DocumentType)
                m_DocumentType = Value
            End Set
        End Property
        Public Property Employee() As Employee
            Get
                If m_Employee Is Nothing Then
                    LazyLoadEmployee()
                End If
                Return m_Employee
            End Get
            Set(ByVal Value As Employee)
                m_Employee = Value
            End Set
        End Property
        ''' <summary>
        ''' Represents Logs collection
        ''' </summary>
        Public Property Logs() As List(Of Log)
            Get
                ' Queries on every read and replaces any list assigned through the setter.
                Dim dbProxy As New LogFacade
                Dim WhereClause As String = "[DocumentID]=" & m_DocumentID.ToString
                ' get the corresponding list of Log
                m_LogProxy = dbProxy.GetLogListWhere(WhereClause)
                Return m_LogProxy
            End Get
            Set(ByVal Value As List(Of Log))
                m_LogProxy = Value
            End Set
        End Property
#End Region
#Region "Events ..."
        Public Event Create As DocumentEventHandler
        Public Event Remove As DocumentEventHandler
        Public Event Edit As DocumentEventHandler
#End Region
#Region "Local Business Methods"
        Private Sub InitializeClass()
        End Sub
        ''' <summary>
        ''' Get Logs collection and sort with given ColumnName and order ASC(ending) 
        ''' </summary>
        Public Function OrderLogsBy(ColumnName As String, ASC As String) As List(Of Log)
            Dim dbProxy As New LogFacade
            Dim WhereClause As String = ""
            ' Replaces the held Log list with the sorted result, so RemoveAllLogs and
            ' UpdateAllLogs then act on these rows.
            WhereClause = "[DocumentID]=" & m_DocumentID.ToString & SqlOrderBy.Build(ColumnName, ASC)
            ' get the corresponding list of Log
            m_LogProxy = dbProxy.GetLogListWhere(WhereClause)
            Return m_LogProxy
        End Function
        ''' <summary>
        ''' use while creating a new Document
        ''' </summary>
        Public Sub Save()
            ' Only raises Create; the Document is stored only if a handler is attached.
            RaiseEvent Create(Me, New DocumentEventArgs(Me))
        End Sub
        ''' <summary>
        ''' use while deleting a existing Document
        ''' </summary>
        Public Sub Delete()
            RaiseEvent Remove(Me, New DocumentEventArgs(Me))
        End Sub
        ''' <summary>
        ''' use while updating a existing Document
        ''' </summary>
        Public Sub Update()
            RaiseEvent Edit(Me, New DocumentEventArgs(Me))
        End Sub
#End Region
#Region "Child Collection Proxy Methods"
#Region "Log Child Collection"
        ''' <summary>
        ''' use while creating a new Log
        ''' </summary>
        Public Sub CreateLog(sender As Object, e As LogEventArgs)
            Dim dbProxy As New LogFacade
            dbProxy.InsertLog(e.Log)
        End Sub
        ''' <summary>
        ''' use while deleting a existing Log
        ''' </summary>
        Public Sub RemoveLog(o As Log)
            Dim dbProxy As New LogFacade
            dbProxy.DeleteLog(o.LogID)
        End Sub
        ''' <summary>
        ''' use while deleting all the loaded Logs
        ''' </summary>
        Public Sub RemoveAllLogs()
            ' Deletes only the Logs last loaded or assigned. A new Document holds an empty list,
            ' so this does nothing until Logs or OrderLogsBy has been read.
            m_LogProxy.ForEach(AddressOf Me.RemoveLog)
        End Sub
        ''' <summary>
        ''' use while updating a existing Log 
        ''' </summary>
        Public Sub UpdateLog(o As Log)
            Dim dbProxy As New LogFacade
            dbProxy.UpdateLog(o)
        End Sub
        ''' <summary>
        ''' use while updating all the loaded Logs 
        ''' </summary>
        Public Sub UpdateAllLogs()
            m_LogProxy.ForEach(AddressOf Me.UpdateLog)
        End Sub
#End Region
#End Region
#Region "Lazy Loading"
        Private Sub LazyLoadDocumentType()
            ' A DocumentTypeID of zero or less skips the lookup, so DocumentType returns Nothing
            ' and the lookup is retried on each read.
            If m_DocumentTypeID > 0 Then
                'create a instance of Lookup TableDB class
                Dim dbProxy As New DocumentTypeFacade
                Dim WhereClause As String = "[DocumentTypeID]=" & m_DocumentTypeID.ToString
                'get matched DocumentType
                m_DocumentType = System.Linq.Enumerable.FirstOrDefault(dbProxy.GetDocumentTypeListWhere(WhereClause))
            End If
        End Sub
        Private Sub LazyLoadEmployee()
            ' Same rule for Employee: an EmployeeID of zero or less, including the default, leaves
            ' Employee as Nothing.
            If m_EmployeeID > 0 Then
                'create a instance of Lookup TableDB class
                Dim dbProxy As New EmployeeFacade
                Dim WhereClause As String = "[EmployeeID]=" & m_EmployeeID.ToString
                'get matched Employee
                m_Employee = System.Linq.Enumerable.FirstOrDefault(dbProxy.GetEmployeeListWhere(WhereClause))
            End If
        End Sub
#End Region
#Region "ToString"
        ''' <summary>
        ''' Represents this object instance in string
        ''' </summary>
        Public Overrides Function ToString() As String
            ' A Comments, FileURL, Name or Number of Nothing throws inside, and the whole result
            ' becomes an empty string.
            Try
                ' prepare a string builder
                Dim builder As New StringBuilder

                ' append the values
                builder.Append("DocumentID=" & Me.DocumentID.ToString & "::")
                builder.Append("Comments=" & Me.Comments.ToString & "::")
                ' DateStamp and ExpirationDate are formatted with the current culture, so the same
                ' Document can produce different text on different machines.
                builder.Append("DateStamp=" & Me.DateStamp.ToString & "::")
                builder.Append("DocumentTypeID=" & Me.DocumentTypeID.ToString & "::")
                builder.Append("EmployeeID=" & Me.EmployeeID.ToString & "::")
                builder.Append("ExpirationDate=" & Me.ExpirationDate.ToString & "::")
                builder.Append("FileURL=" & Me.FileURL.ToString & "::")
                builder.Append("IsValid=" & Me.IsValid.ToString & "::")
                builder.Append("IsVoid=" & Me.IsVoid.ToString & "::")
                builder.Append("Name=" & Me.Name.ToString & "::")
                builder.Append("Number=" & Me.Number.ToString & "::")
                Return builder.ToString

            Catch ex As Exception
                Return ""
            End Try
        End Function
#End Region
    End Class

    ''' <summary>
    ''' This class is used to represent a DocumentType
    ''' </summary>
    <Serializable()> _
        Public Class DocumentType

#Region "Private Member Variables "
        ''' <summary>
        ''' A DocumentType groups Documents by DocumentTypeID. -1 marks one not yet stored, which
        ''' queries its Documents with "[DocumentTypeID]=-1".
        ''' </summary>
        Private m_DocumentTypeID As Integer = -1
        Private m_Description As String = "--"
        Private m_Name As String = "--"

        Private m_DocumentProxy As List(Of Document) = Nothing
#End Region
#Region "Public Constructors"
        Public Sub New()
            ' Only this constructor calls InitializeClass.
            InitializeClass()
            ' initialize Document List Proxy
            m_DocumentProxy = New List(Of Document)
        End Sub
        Public Sub New(ByVal DocumentTypeID As Integer, ByVal Description As String, ByVal Name As String)
            m_DocumentTypeID = DocumentTypeID
            m_Description = Description
            m_Name = Name
            ' initialize Document List Proxy
            m_DocumentProxy = New List(Of Document)
        End Sub
        Public Sub New(ByVal row As Schema.DocumentTypeRow)
            m_DocumentTypeID = row.DocumentTypeID
            m_Description = row.Description
            m_Name = row.Name
            ' initialize Document List Proxy
            m_DocumentProxy = New List(Of Document)
        End Sub
#End Region
#Region "Public Properties"
        Public Property DocumentTypeID() As Integer
            Get
                Return m_DocumentTypeID
            End Get
            Set(ByVal Value As Integer)
                m_DocumentTypeID = Value
            End Set
        End Property
        Public Property Description() As String
            Get
                Return m_Description
            End Get
            Set(ByVal Value As String)
                m_Description = Value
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
        ''' <summary>
        ''' Represents Documents collection
        ''' </summary>
        Public Property Documents() As List(Of Document)
            Get
                ' Every read goes to the database and overwrites any list assigned through the
                ' setter.
                Dim dbProxy As New DocumentFacade
                Dim WhereClause As String = "[DocumentTypeID]=" & m_DocumentTypeID.ToString
                ' get the corresponding list of Document
                m_DocumentProxy = dbProxy.GetDocumentListWhere(WhereClause)
                Return m_DocumentProxy
            End Get
            Set(ByVal Value As List(Of Document))
                m_DocumentProxy = Value
            End Set
        End Property
#End Region
#Region "Events ..."
        Public Event Create As DocumentTypeEventHandler
        Public Event Remove As DocumentTypeEventHandler
        Public Event Edit As DocumentTypeEventHandler
#End Region
#Region "Local Business Methods"
        Private Sub InitializeClass()
        End Sub
        ''' <summary>
        ''' Get Documents collection and sort with given ColumnName and order ASC(ending) 
        ''' </summary>
        Public Function OrderDocumentsBy(ColumnName As String, ASC As String) As List(Of Document)
            Dim dbProxy As New DocumentFacade
            Dim WhereClause As String = ""
            ' Replaces the held Document list with the sorted result that RemoveAllDocuments and
            ' UpdateAllDocuments then use.
            WhereClause = "[DocumentTypeID]=" & m_DocumentTypeID.ToString & SqlOrderBy.Build(ColumnName, ASC)
            ' get the corresponding list of Document
            m_DocumentProxy = dbProxy.GetDocumentListWhere(WhereClause)
            Return m_DocumentProxy
        End Function
        ''' <summary>
        ''' use while creating a new DocumentType
        ''' </summary>
        Public Sub Save()
            ' Only raises Create; storing depends on an attached handler.
            RaiseEvent Create(Me, New DocumentTypeEventArgs(Me))
        End Sub
        ''' <summary>
        ''' use while deleting a existing DocumentType
        ''' </summary>
        Public Sub Delete()
            RaiseEvent Remove(Me, New DocumentTypeEventArgs(Me))
        End Sub
        ''' <summary>
        ''' use while updating a existing DocumentType
        ''' </summary>
        Public Sub Update()
            RaiseEvent Edit(Me, New DocumentTypeEventArgs(Me))
        End Sub
#End Region
#Region "Child Collection Proxy Methods"
#Region "Document Child Collection"
        ''' <summary>
        ''' use while creating a new Document
        ''' </summary>
        Public Sub CreateDocument(sender As Object, e As DocumentEventArgs)
            Dim dbProxy As New DocumentFacade
            dbProxy.InsertDocument(e.Document)
        End Sub
        ''' <summary>
        ''' use while deleting a existing Document
        ''' </summary>
        Public Sub RemoveDocument(o As Document)
            Dim dbProxy As New DocumentFacade
            dbProxy.DeleteDocument(o.DocumentID)
        End Sub
        ''' <summary>
        ''' use while deleting all the loaded Documents
        ''' </summary>
        Public Sub RemoveAllDocuments()
            ' Acts only on the Documents last loaded or assigned. A new DocumentType holds an
            ' empty list, so nothing is deleted until Documents or OrderDocumentsBy has been read.
            m_DocumentProxy.ForEach(AddressOf Me.RemoveDocument)
        End Sub
        ''' <summary>
        ''' use while updating a existing Document 
        ''' </summary>
        Public Sub UpdateDocument(o As Document)
            Dim dbProxy As New DocumentFacade
            dbProxy.UpdateDocument(o)
        End Sub
        ''' <summary>
        ''' use while updating all the loaded Documents 
        ''' </summary>
        Public Sub UpdateAllDocuments()
            m_DocumentProxy.ForEach(AddressOf Me.UpdateDocument)
        End Sub
#End Region
#End Region
#Region "ToString"
        ''' <summary>
        ''' Represents this object instance in string
        ''' </summary>
        Public Overrides Function ToString() As String
            ' A Description or Name of Nothing makes the result an empty string. Sample output:
            ' "DocumentTypeID=3::Description=Work permit::Name=Permit::".
            Try
                ' prepare a string builder
                Dim builder As New StringBuilder

                ' append the values
                builder.Append("DocumentTypeID=" & Me.DocumentTypeID.ToString & "::")
                builder.Append("Description=" & Me.Description.ToString & "::")
                builder.Append("Name=" & Me.Name.ToString & "::")
                Return builder.ToString

            Catch ex As Exception
                Return ""
            End Try
        End Function
#End Region
    End Class

End Namespace
