' Holds one location record as plain fields and reaches related data through facade objects on
' demand. An instance can be built empty with placeholder values, from explicit values, or from a
' Schema.LocationRow. Company and Country are fetched by their IDs when first read and then
' cached. Departments, Employees and Successions rerun a query filtered on LocationID at every
' read and keep the latest result in a proxy list, which is the list the RemoveAll and UpdateAll
' methods walk. Save, Delete and Update do no work themselves but raise events for whatever
' handlers are attached.
Option Strict Off
Imports Database
Imports System.Text
Imports System.Text.RegularExpressions

Namespace Common.Business
    <Serializable()> _
    Public Class Location

        ''' <summary>
        ''' Starts at -1 until a constructor or the setter supplies an ID; child queries use it as
        ''' it stands, so a default-built object filters on "[LocationID]=-1".
        ''' </summary>
        Private m_LocationID As Int32 = -1

        ''' <summary>
        ''' Text fields start as "--" placeholders rather than Nothing, so ToString can run on a
        ''' default-built object; the other constructors and the setters may still put Nothing here.
        ''' </summary>
        Private m_Address1 As String = "--"
        Private m_Address2 As String = "--"
        Private m_Address3 As String = "--"
        ''' <summary>
        ''' A value of 0 keeps the lazy loaders from querying, since LazyLoadCompany and
        ''' LazyLoadCountry only look up IDs greater than zero.
        ''' </summary>
        Private m_CompanyID As Int32 = 0
        Private m_CountryID As Int32 = 0
        Private m_FaxNumber As String = "--"
        Private m_Locality As String = "--"
        Private m_Name As String = "--"
        Private m_Phone1 As String = "--"
        Private m_Phone2 As String = "--"
        Private m_PostalCode As String = "--"
        Private m_ShortName As String = "--"
        Private m_Territory As String = "--"


        ''' <summary>
        ''' Caches filled by the Company and Country getters; they stay Nothing until read with a
        ''' match or assigned.
        ''' </summary>
        Private m_Company As Company
        Private m_Country As Country


        ''' <summary>
        ''' Only this constructor runs InitializeClass. All three constructors replace the Nothing
        ''' proxies with empty lists, so the RemoveAll and UpdateAll methods always have a list to
        ''' iterate.
        ''' </summary>
        Public Sub New()
            MyBase.New()
            InitializeClass()

            m_DepartmentProxy = New List(Of Department)
            m_EmployeeProxy = New List(Of Employee)
            m_SuccessionProxy = New List(Of Succession)
        End Sub

        ''' <summary>
        ''' Copies each argument as given, including Nothing strings, which would later make
        ''' ToString return an empty string.
        ''' </summary>
        Public Sub New( _
        ByVal LocationID As Int32, _
        ByVal Address1 As String, _
        ByVal Address2 As String, _
        ByVal Address3 As String, _
        ByVal CompanyID As Int32, _
        ByVal CountryID As Int32, _
        ByVal FaxNumber As String, _
        ByVal Locality As String, _
        ByVal Name As String, _
        ByVal Phone1 As String, _
        ByVal Phone2 As String, _
        ByVal PostalCode As String, _
        ByVal ShortName As String, _
        ByVal Territory As String _
        )
            m_LocationID = LocationID
            m_Address1 = Address1
            m_Address2 = Address2
            m_Address3 = Address3
            m_CompanyID = CompanyID
            m_CountryID = CountryID
            m_FaxNumber = FaxNumber
            m_Locality = Locality
            m_Name = Name
            m_Phone1 = Phone1
            m_Phone2 = Phone2
            m_PostalCode = PostalCode
            m_ShortName = ShortName
            m_Territory = Territory

            m_DepartmentProxy = New List(Of Department)
            m_EmployeeProxy = New List(Of Employee)
            m_SuccessionProxy = New List(Of Succession)
        End Sub


        ''' <summary>
        ''' Maps each column of the typed row one to one onto the fields; Company, Country and the
        ''' child lists are left unloaded.
        ''' </summary>
        Public Sub New(ByVal row As Schema.LocationRow)
            m_LocationID = row.LocationID
            m_Address1 = row.Address1
            m_Address2 = row.Address2
            m_Address3 = row.Address3
            m_CompanyID = row.CompanyID
            m_CountryID = row.CountryID
            m_FaxNumber = row.FaxNumber
            m_Locality = row.Locality
            m_Name = row.Name
            m_Phone1 = row.Phone1
            m_Phone2 = row.Phone2
            m_PostalCode = row.PostalCode
            m_ShortName = row.ShortName
            m_Territory = row.Territory

            m_DepartmentProxy = New List(Of Department)
            m_EmployeeProxy = New List(Of Employee)
            m_SuccessionProxy = New List(Of Succession)
        End Sub
        Public Property LocationID() As Int32
            Get
                Return m_LocationID
            End Get
            Set(ByVal value As Int32)
                m_LocationID = value
            End Set
        End Property

        Public Property Address1() As String
            Get
                Return m_Address1
            End Get
            Set(ByVal value As String)
                m_Address1 = value
            End Set
        End Property
        Public Property Address2() As String
            Get
                Return m_Address2
            End Get
            Set(ByVal value As String)
                m_Address2 = value
            End Set
        End Property
        Public Property Address3() As String
            Get
                Return m_Address3
            End Get
            Set(ByVal value As String)
                m_Address3 = value
            End Set
        End Property
        Public Property CompanyID() As Int32
            Get
                Return m_CompanyID
            End Get
            Set(ByVal value As Int32)
                m_CompanyID = value
            End Set
        End Property
        Public Property CountryID() As Int32
            Get
                Return m_CountryID
            End Get
            Set(ByVal value As Int32)
                m_CountryID = value
            End Set
        End Property
        Public Property FaxNumber() As String
            Get
                Return m_FaxNumber
            End Get
            Set(ByVal value As String)
                m_FaxNumber = value
            End Set
        End Property
        Public Property Locality() As String
            Get
                Return m_Locality
            End Get
            Set(ByVal value As String)
                m_Locality = value
            End Set
        End Property
        Public Property Name() As String
            Get
                Return m_Name
            End Get
            Set(ByVal value As String)
                m_Name = value
            End Set
        End Property
        Public Property Phone1() As String
            Get
                Return m_Phone1
            End Get
            Set(ByVal value As String)
                m_Phone1 = value
            End Set
        End Property
        Public Property Phone2() As String
            Get
                Return m_Phone2
            End Get
            Set(ByVal value As String)
                m_Phone2 = value
            End Set
        End Property
        Public Property PostalCode() As String
            Get
                Return m_PostalCode
            End Get
            Set(ByVal value As String)
                m_PostalCode = value
            End Set
        End Property
        Public Property ShortName() As String
            Get
                Return m_ShortName
            End Get
            Set(ByVal value As String)
                m_ShortName = value
            End Set
        End Property
        Public Property Territory() As String
            Get
                Return m_Territory
            End Get
            Set(ByVal value As String)
                m_Territory = value
            End Set
        End Property
        ''' <summary>
        ''' A lookup runs only while the cache is Nothing. If CompanyID is 0 or no row matches, the
        ''' field stays Nothing and every later read queries again. Assigning a Company does not
        ''' change CompanyID, so the two can disagree.
        ''' </summary>
        Public Property Company() As Company
            Get
                If m_Company Is Nothing Then
                    LazyLoadCompany()
                End If
                Return m_Company
            End Get
            Set(ByVal value As Company)
                m_Company = value
            End Set
        End Property
        ''' <summary>
        ''' Same rule as Company: the lookup repeats on each read while nothing is cached, and
        ''' assigning a Country leaves CountryID unchanged.
        ''' </summary>
        Public Property Country() As Country
            Get
                If m_Country Is Nothing Then
                    LazyLoadCountry()
                End If
                Return m_Country
            End Get
            Set(ByVal value As Country)
                m_Country = value
            End Set
        End Property


        ' Events to do updates and deletes in loose coupling
        Public Event Create As LocationEventHandler
        Public Event Remove As LocationEventHandler
        Public Event Edit As LocationEventHandler


        ' Private container for the associated child objects
        Private m_DepartmentProxy As List(Of Department) = Nothing
        Private m_EmployeeProxy As List(Of Employee) = Nothing
        Private m_SuccessionProxy As List(Of Succession) = Nothing


        ' Public property for access to the child objects
        Public Property Departments() As List(Of Department)
            Get
                ' Every read builds a fresh facade and query, so LocationID 7 gives
                ' "[LocationID]=7". The result replaces the cached list that RemoveAllDepartments
                ' and UpdateAllDepartments walk.
                Dim DepartmentFacade As New DepartmentFacade
                Dim Where As String = "[LocationID]=" & m_LocationID.ToString

                m_DepartmentProxy = DepartmentFacade.GetDepartmentListWhere(Where)
                Return m_DepartmentProxy
            End Get
            Set(ByVal value As List(Of Department))
                ' Assigning a list only changes what RemoveAllDepartments and UpdateAllDepartments
                ' iterate; the next read of the getter overwrites it with a fresh query result.
                m_DepartmentProxy = value
            End Set
        End Property
        Public Property Employees() As List(Of Employee)
            Get
                ' Same pattern as Departments: the query reruns on every read, and its result
                ' becomes the list used by RemoveAllEmployees and UpdateAllEmployees.
                Dim EmployeeFacade As New EmployeeFacade
                Dim Where As String = "[LocationID]=" & m_LocationID.ToString

                m_EmployeeProxy = EmployeeFacade.GetEmployeeListWhere(Where)
                Return m_EmployeeProxy
            End Get
            Set(ByVal value As List(Of Employee))
                m_EmployeeProxy = value
            End Set
        End Property
        Public Property Successions() As List(Of Succession)
            Get
                ' Same pattern as Departments: the query reruns on every read, and its result
                ' becomes the list used by RemoveAllSuccessions and UpdateAllSuccessions.
                Dim SuccessionFacade As New SuccessionFacade
                Dim Where As String = "[LocationID]=" & m_LocationID.ToString

                m_SuccessionProxy = SuccessionFacade.GetSuccessionListWhere(Where)
                Return m_SuccessionProxy
            End Get
            Set(ByVal value As List(Of Succession))
                m_SuccessionProxy = value
            End Set
        End Property


        Private Sub InitializeClass()
            ' Do customizations here
        End Sub

        ''' <summary>
        ''' Accepts only word characters, brackets, dots, commas and spaces. For example, "[Name],
        ''' [ShortName]" passes unchanged, while "Name;x" or Nothing falls back to "[LocationID]".
        ''' Text that passes is placed into the ORDER BY clause exactly as written.
        ''' </summary>
        Private Shared Function SafeOrderColumn(ByVal ColumnName As String) As String
            If ColumnName Is Nothing OrElse Not Regex.IsMatch(ColumnName, "^[\w\[\]\., ]+$") Then
                Return "[LocationID]"
            End If
            Return ColumnName
        End Function

        ''' <summary>
        ''' Trims and upper-cases the input, so " desc " becomes "DESC". Anything other than ASC or
        ''' DESC, including empty input, yields "" and leaves the direction to the query's default.
        ''' </summary>
        Private Shared Function SafeOrderDirection(ByVal ASC As String) As String
            Dim direction As String = UCase(Trim(ASC))
            If direction = "ASC" OrElse direction = "DESC" Then
                Return direction
            End If
            Return ""
        End Function

        Public Function OrderDepartmentsBy(ByVal ColumnName As String, ByVal ASC As String) As List(Of Department)
            Dim DepartmentFacade As New DepartmentFacade
            Dim Where As String = ""

            ' For LocationID 7, ColumnName "Name" and ASC "desc", this builds "[LocationID]=7
            ' ORDER BY Name DESC". An unrecognised direction leaves only a trailing space after
            ' the column.
            Where = "[LocationID]=" & m_LocationID.ToString & " ORDER BY " & SafeOrderColumn(ColumnName) & " " & SafeOrderDirection(ASC)

            ' As with the Departments getter, the ordered result also becomes the cached list used
            ' by the RemoveAll and UpdateAll methods.
            m_DepartmentProxy = DepartmentFacade.GetDepartmentListWhere(Where)
            Return m_DepartmentProxy
        End Function
        Public Function OrderEmployeesBy(ByVal ColumnName As String, ByVal ASC As String) As List(Of Employee)
            Dim EmployeeFacade As New EmployeeFacade
            Dim Where As String = ""

            ' Built the same way as in OrderDepartmentsBy, and the ordered employees replace the
            ' cached employee list.
            Where = "[LocationID]=" & m_LocationID.ToString & " ORDER BY " & SafeOrderColumn(ColumnName) & " " & SafeOrderDirection(ASC)

            m_EmployeeProxy = EmployeeFacade.GetEmployeeListWhere(Where)
            Return m_EmployeeProxy
        End Function
        Public Function OrderSuccessionsBy(ByVal ColumnName As String, ByVal ASC As String) As List(Of Succession)
            Dim SuccessionFacade As New SuccessionFacade
            Dim Where As String = ""

            ' Built the same way as in OrderDepartmentsBy, and the ordered successions replace the
            ' cached succession list.
            Where = "[LocationID]=" & m_LocationID.ToString & " ORDER BY " & SafeOrderColumn(ColumnName) & " " & SafeOrderDirection(ASC)

            m_SuccessionProxy = SuccessionFacade.GetSuccessionListWhere(Where)
            Return m_SuccessionProxy
        End Function

        ''' <summary>
        ''' Raises Create with this object wrapped in the event args. With no handler attached
        ''' nothing happens; otherwise the call returns after every handler has run.
        ''' </summary>
        Public Sub Save()
            RaiseEvent Create(Me, New LocationEventArgs(Me))
        End Sub

        ''' <summary>
        ''' Delete only raises Remove; any removal depends on an attached handler.
        ''' </summary>
        Public Sub Delete()
            RaiseEvent Remove(Me, New LocationEventArgs(Me))
        End Sub

        ''' <summary>
        ''' Update only raises Edit; any write depends on an attached handler.
        ''' </summary>
        Public Sub Update()
            RaiseEvent Edit(Me, New LocationEventArgs(Me))
        End Sub


        ''' <summary>
        ''' The (sender, e) signature lets this be attached as a handler for an event carrying
        ''' DepartmentEventArgs; it inserts e.Department through a new facade.
        ''' </summary>
        Public Sub CreateDepartment(ByVal sender As Object, ByVal e As DepartmentEventArgs)
            Dim dep As New DepartmentFacade

            dep.InsertDepartment(e.Department)
        End Sub
        ''' <summary>
        ''' Deletes by DepartmentID alone, so no other field of the passed object is used.
        ''' </summary>
        Public Sub RemoveDepartment(ByVal o As Department)
            Dim dep As New DepartmentFacade

            dep.DeleteDepartment(o.DepartmentID)
        End Sub
        ''' <summary>
        ''' Walks the cached proxy, which is empty until Departments or OrderDepartmentsBy has been
        ''' read or a list assigned. The proxy is not cleared afterwards, so the deleted entries
        ''' stay in memory.
        ''' </summary>
        Public Sub RemoveAllDepartments()
            m_DepartmentProxy.ForEach(AddressOf RemoveDepartment)
        End Sub
        Public Sub UpdateDepartment(ByVal o As Department)
            Dim dep As New DepartmentFacade

            dep.UpdateDepartment(o)
        End Sub
        ''' <summary>
        ''' Sends each cached department through the facade one at a time; an exception from one
        ''' item stops the loop, and later items are not updated.
        ''' </summary>
        Public Sub UpdateAllDepartments()
            m_DepartmentProxy.ForEach(AddressOf UpdateDepartment)
        End Sub
        ''' <summary>
        ''' Like CreateDepartment, this is shaped for attachment to an event that carries
        ''' EmployeeEventArgs.
        ''' </summary>
        Public Sub CreateEmployee(ByVal sender As Object, ByVal e As EmployeeEventArgs)
            Dim emp As New EmployeeFacade

            emp.InsertEmployee(e.Employee)
        End Sub
        ''' <summary>
        ''' Deletes by EmployeeID alone.
        ''' </summary>
        Public Sub RemoveEmployee(ByVal o As Employee)
            Dim emp As New EmployeeFacade

            emp.DeleteEmployee(o.EmployeeID)
        End Sub
        ''' <summary>
        ''' Acts only on the employees loaded by Employees or OrderEmployeesBy, or on an assigned
        ''' list.
        ''' </summary>
        Public Sub RemoveAllEmployees()
            m_EmployeeProxy.ForEach(AddressOf RemoveEmployee)
        End Sub
        Public Sub UpdateEmployee(ByVal o As Employee)
            Dim emp As New EmployeeFacade

            emp.UpdateEmployee(o)
        End Sub
        Public Sub UpdateAllEmployees()
            m_EmployeeProxy.ForEach(AddressOf UpdateEmployee)
        End Sub
        ''' <summary>
        ''' Like CreateDepartment, this is shaped for attachment to an event that carries
        ''' SuccessionEventArgs.
        ''' </summary>
        Public Sub CreateSuccession(ByVal sender As Object, ByVal e As SuccessionEventArgs)
            Dim suc As New SuccessionFacade

            suc.InsertSuccession(e.Succession)
        End Sub
        Public Sub RemoveSuccession(ByVal o As Succession)
            Dim suc As New SuccessionFacade

            suc.DeleteSuccession(o.SuccessionID)
        End Sub
        ''' <summary>
        ''' Acts only on the successions loaded by Successions or OrderSuccessionsBy, or on an
        ''' assigned list.
        ''' </summary>
        Public Sub RemoveAllSuccessions()
            m_SuccessionProxy.ForEach(AddressOf RemoveSuccession)
        End Sub
        Public Sub UpdateSuccession(ByVal o As Succession)
            Dim suc As New SuccessionFacade

            suc.UpdateSuccession(o)
        End Sub
        Public Sub UpdateAllSuccessions()
            m_SuccessionProxy.ForEach(AddressOf UpdateSuccession)
        End Sub

        'Lazy Load the associated object
        Private Sub LazyLoadCompany()
            ' An ID of 0 or less skips the query entirely, which leaves the cache Nothing.
            If m_CompanyID > 0 Then
                Dim companyFacade As New CompanyFacade
                Dim colCompany As List(Of Company)

                ' For CompanyID 3, the filter is "[CompanyID]=3".
                Dim Where As String = "[CompanyID]=" & m_CompanyID.ToString
                colCompany = companyFacade.GetCompanyListWhere(Where)

                ' Takes the first match. When the facade returns no row, Company stays
                ' Nothing.
                m_Company = System.Linq.Enumerable.FirstOrDefault(colCompany)
            End If
        End Sub
        'Lazy Load the associated object
        Private Sub LazyLoadCountry()
            ' As in LazyLoadCompany, a non-positive CountryID skips the query, and when no row is
            ' found the field stays Nothing.
            If m_CountryID > 0 Then
                Dim countryFacade As New CountryFacade
                Dim colCountry As List(Of Country)

                Dim Where As String = "[CountryID]=" & m_CountryID.ToString
                colCountry = countryFacade.GetCountryListWhere(Where)

                m_Country = System.Linq.Enumerable.FirstOrDefault(colCountry)
            End If
        End Sub


        ''' <summary>
        ''' Builds "Field=value::" pairs in declared order, for example
        ''' "LocationID=7::Address1=--::...". Any Nothing string field throws inside the Try, and
        ''' the whole result becomes an empty string. Related objects and child lists are left out,
        ''' so no queries run.
        ''' </summary>
        Public Overrides Function ToString() As String
            Try
                Dim sb As New StringBuilder
                sb.Append("LocationID=" & LocationID.ToString & "::")
                sb.Append("Address1=" & Address1.ToString & "::")
                sb.Append("Address2=" & Address2.ToString & "::")
                sb.Append("Address3=" & Address3.ToString & "::")
                sb.Append("CompanyID=" & CompanyID.ToString & "::")
                sb.Append("CountryID=" & CountryID.ToString & "::")
                sb.Append("FaxNumber=" & FaxNumber.ToString & "::")
                sb.Append("Locality=" & Locality.ToString & "::")
                sb.Append("Name=" & Name.ToString & "::")
                sb.Append("Phone1=" & Phone1.ToString & "::")
                sb.Append("Phone2=" & Phone2.ToString & "::")
                sb.Append("PostalCode=" & PostalCode.ToString & "::")
                sb.Append("ShortName=" & ShortName.ToString & "::")
                sb.Append("Territory=" & Territory.ToString & "::")

                Return sb.ToString()
            Catch ex As Exception
                Return ""
            End Try

        End Function

    End Class

End Namespace
