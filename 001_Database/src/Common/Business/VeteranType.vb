Namespace Common.Business

''' <summary>
''' This object represents the properties and methods of a VeteranType.
''' </summary>
<Serializable()> _
Public Class VeteranType

#Region "Member Variables"

    ''' <summary>
    ''' -1 marks an unsaved VeteranType. Reading Applicants or Employees before an ID is assigned
    ''' queries "[VeteranTypeID]=-1".
    ''' </summary>
    Private m_VeteranTypeID As Integer = -1
    Private m_Name As String = "--"


    ''' <summary>
    ''' Every constructor replaces these with empty lists. On a new object, RemoveAll and UpdateAll
    ''' calls act on nothing until a list is read or assigned.
    ''' </summary>
    Private m_ApplicantProxy As List(Of Applicant) = Nothing
    Private m_EmployeeProxy As List(Of Employee) = Nothing

#End Region

#Region "Constructors"

    Public Sub New()
        ' Nothing for now.
        InitializeClass()
        m_ApplicantProxy = New List(Of Applicant)()
        m_EmployeeProxy = New List(Of Employee)()

    End Sub

    Public Sub New(ByVal VeteranTypeID As Integer, ByVal Name As String)
        m_VeteranTypeID = VeteranTypeID
        m_Name = Name

        'Replace null reference with empty list of child type
        m_ApplicantProxy = New List(Of Applicant)()
        m_EmployeeProxy = New List(Of Employee)()

    End Sub

    Public Sub New(ByVal row As Schema.VeteranTypeRow)
        m_VeteranTypeID = row.VeteranTypeID
        m_Name = row.Name

        'Replace null reference with empty list of child type
        m_ApplicantProxy = New List(Of Applicant)()
        m_EmployeeProxy = New List(Of Employee)()

    End Sub

#End Region

#Region "Public Properties"
    Public Property VeteranTypeID() As Integer
        Get
            Return m_VeteranTypeID
        End Get
        Set(ByVal Value As Integer)
            m_VeteranTypeID = Value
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


    'Load this only upon property access.
    Public Property Applicants() As List(Of Applicant)
        Get
            'Instantiate a ApplicantFacade to get the list based on GetApplicantListWhere.
            Dim facade As New Database.ApplicantFacade()

            'Need the contraints in string format.
            Dim strWhere As String = "[VeteranTypeID]=" + m_VeteranTypeID.ToString()

            'Property access only:  then Retrieve the bound list.
            m_ApplicantProxy = facade.GetApplicantListWhere(strWhere)


            'Return the list for this object.
            Return m_ApplicantProxy
        End Get
        Set(ByVal Value As List(Of Applicant))
            ' The next read of Applicants re-queries and discards this value. Until then,
            ' RemoveAllApplicants and UpdateAllApplicants act on it. Nothing makes both throw.
            m_ApplicantProxy = Value
        End Set
    End Property

    'Load this only upon property access.
    Public Property Employees() As List(Of Employee)
        Get
            'Instantiate a EmployeeFacade to get the list based on GetEmployeeListWhere.
            Dim facade As New Database.EmployeeFacade()

            'Need the contraints in string format.
            Dim strWhere As String = "[VeteranTypeID]=" + m_VeteranTypeID.ToString()

            'Property access only:  then Retrieve the bound list.
            m_EmployeeProxy = facade.GetEmployeeListWhere(strWhere)


            'Return the list for this object.
            Return m_EmployeeProxy
        End Get
        Set(ByVal Value As List(Of Employee))
            ' Same rules as the Applicants setter, for Employees and m_EmployeeProxy.
            m_EmployeeProxy = Value
        End Set
    End Property


#End Region

#Region "Events"

    Public Event Create As VeteranTypeEventHandler
    Public Event Remove As VeteranTypeEventHandler
    Public Event Edit As VeteranTypeEventHandler

#End Region

#Region "Private Functions and Methods"

    Private Sub InitializeClass()
        ' Add code here to instaniate member objects for your "has a" relationships
        ' If you code top to bottom, then these should be instaniated just 
        ' below your member variables.
    End Sub

    ' Child-list methods (one-to-many only)
    Public Function OrderApplicantsBy(ByVal ColumnName As String, ByVal ASC As String) As List(Of Applicant)
        Dim facade As New Database.ApplicantFacade()
        Dim strWhere As String = ""

        'A little invalid characters injection protection.
        Dim strColumn As String = System.Text.RegularExpressions.Regex.Replace(If(ColumnName, ""), "[^A-Za-z0-9_ ]", "")
        ' Only "DESC" (trimmed, any case) sorts descending. Anything else, including Nothing,
        ' gives ASC.
        Dim strDirection As String = If(String.Equals(Trim(ASC), "DESC", StringComparison.OrdinalIgnoreCase), "DESC", "ASC")
        ' The column keeps only letters, digits, "_" and space inside brackets, so "Name]--"
        ' becomes [Name]. An empty or Nothing name gives "ORDER BY []".
        strWhere = "[VeteranTypeID]=" + m_VeteranTypeID.ToString() + " ORDER BY [" + strColumn + "] " + strDirection
        ' The cached list is replaced, so later RemoveAll and UpdateAll calls use this sorted
        ' result.
        m_ApplicantProxy = facade.GetApplicantListWhere(strWhere)
        Return m_ApplicantProxy
    End Function

    Public Function OrderEmployeesBy(ByVal ColumnName As String, ByVal ASC As String) As List(Of Employee)
        Dim facade As New Database.EmployeeFacade()
        Dim strWhere As String = ""

        'A little invalid characters injection protection.
        Dim strColumn As String = System.Text.RegularExpressions.Regex.Replace(If(ColumnName, ""), "[^A-Za-z0-9_ ]", "")
        Dim strDirection As String = If(String.Equals(Trim(ASC), "DESC", StringComparison.OrdinalIgnoreCase), "DESC", "ASC")
        ' Same filtering and direction rules as OrderApplicantsBy, applied to Employees.
        strWhere = "[VeteranTypeID]=" + m_VeteranTypeID.ToString() + " ORDER BY [" + strColumn + "] " + strDirection
        m_EmployeeProxy = facade.GetEmployeeListWhere(strWhere)
        Return m_EmployeeProxy
    End Function


    ' Parent CRUD (Create, Read, Update, Delete) operations.
    Public Sub Save()
        'used for adding this object to the database
        RaiseEvent Create(Me, New VeteranTypeEventArgs(Me))
    End Sub

    ''' <summary>
    ''' Save, Delete and Update only raise events. Delete does not remove Applicants or Employees;
    ''' those need RemoveAllApplicants and RemoveAllEmployees.
    ''' </summary>
    Public Sub Delete()
        'used for removing this object to the database
        RaiseEvent Remove(Me, New VeteranTypeEventArgs(Me))
    End Sub

    Public Sub Update()
        'used for updating to the database
        RaiseEvent Edit(Me, New VeteranTypeEventArgs(Me))
    End Sub

    'This handles all the create events fired from Applicant objects in 
    '   the m_ApplicantProxy collection.
    Public Sub CreateApplicant(ByVal sender As Object, ByVal e As ApplicantEventArgs)
        'Instantiate a ApplicantFacade to insert the Applicant.
        Dim facade As New Database.ApplicantFacade()
        ' Matches the Applicant event handler signature. The inserted Applicant is not added to
        ' m_ApplicantProxy.
        facade.InsertApplicant(e.Applicant)

    End Sub

    'This removes a Applicant from the database.
    Public Sub RemoveApplicant(ByVal o As Applicant)
        'Instantiate a ApplicantFacade to delete the Applicant.
        Dim facade As New Database.ApplicantFacade()
        ' Deletes by ApplicantID alone. The item stays in m_ApplicantProxy afterwards.
        facade.DeleteApplicant(o.ApplicantID)

    End Sub

    'This ensures that all children are gone from their parent.
    Public Sub RemoveAllApplicants()

        'For each element of the list (collection) the elements in the 
        '   m_ApplicantProxy are deleted from the database.
        m_ApplicantProxy.ForEach(AddressOf RemoveApplicant)
    End Sub

    'This updates all the Applicant objects contained in their
    '   m_ApplicantProxy collection.
    Public Sub UpdateApplicant(ByVal o As Applicant)
        'Instantiate a ApplicantFacade to update the Applicant.
        Dim facade As New Database.ApplicantFacade()
        facade.UpdateApplicant(o)

    End Sub

    'This updates all the Applicant objects in the m_ApplicantProxy collection.
    Public Sub UpdateAllApplicants()

        'For each element of the list (collection) the elements in the 
        '   m_ApplicantProxy are updated by way of the database.
        m_ApplicantProxy.ForEach(AddressOf UpdateApplicant)
    End Sub

    'This handles all the create events fired from Employee objects in 
    '   the m_EmployeeProxy collection.
    Public Sub CreateEmployee(ByVal sender As Object, ByVal e As EmployeeEventArgs)
        'Instantiate a EmployeeFacade to insert the Employee.
        Dim facade As New Database.EmployeeFacade()
        facade.InsertEmployee(e.Employee)

    End Sub

    'This removes a Employee from the database.
    Public Sub RemoveEmployee(ByVal o As Employee)
        'Instantiate a EmployeeFacade to delete the Employee.
        Dim facade As New Database.EmployeeFacade()
        ' Passes only EmployeeID, so the Employee record is removed by its own key and nothing
        ' about this VeteranType limits the delete. The item stays in m_EmployeeProxy.
        facade.DeleteEmployee(o.EmployeeID)

    End Sub

    'This ensures that all children are gone from their parent.
    Public Sub RemoveAllEmployees()

        'For each element of the list (collection) the elements in the 
        '   m_EmployeeProxy are deleted from the database.
        m_EmployeeProxy.ForEach(AddressOf RemoveEmployee)
    End Sub

    'This updates all the Employee objects contained in their
    '   m_EmployeeProxy collection.
    Public Sub UpdateEmployee(ByVal o As Employee)
        'Instantiate a EmployeeFacade to update the Employee.
        Dim facade As New Database.EmployeeFacade()
        facade.UpdateEmployee(o)

    End Sub

    'This updates all the Employee objects in the m_EmployeeProxy collection.
    Public Sub UpdateAllEmployees()

        'For each element of the list (collection) the elements in the 
        '   m_EmployeeProxy are updated by way of the database.
        m_EmployeeProxy.ForEach(AddressOf UpdateEmployee)
    End Sub


#End Region

    ''' <summary>
    ''' A Name of Nothing makes Name.ToString() throw, so the result is an empty string instead of
    ''' "VeteranTypeID=4::Name=...::".
    ''' </summary>
    Public Overrides Function ToString() As String
        Try
            Dim objStringBuilder As New System.Text.StringBuilder()

            objStringBuilder.Append("VeteranTypeID=" + VeteranTypeID.ToString() + "::")
            objStringBuilder.Append("Name=" + Name.ToString() + "::")

            Return objStringBuilder.ToString()
        Catch ex As Exception
            Return ""
        End Try
    End Function

End Class


End Namespace
