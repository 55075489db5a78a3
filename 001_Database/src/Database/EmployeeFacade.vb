Namespace Database
''' <summary>
''' Serializable wrapper around one EmployeeDAO created with the facade. Each By method below builds
''' a single equality condition on one foreign key column and passes it to GetEmployeesWhere.
''' </summary>
<Serializable()> Public Class EmployeeFacade

    Private m_EmployeeDAO As Access.EmployeeDAO = New Access.EmployeeDAO()
    Private m_Count As Integer = 0

    'Returns the count of records in the database.
    Public ReadOnly Property Count() As Integer
        Get
            ' Each read of Count runs a fresh count through the DAO, so two reads cost two
            ' queries; m_Count only keeps the last value.
            m_Count = m_EmployeeDAO.Count()
            Return m_Count
        End Get
    End Property


    Public Sub New()
        ' Field initializers have already run by this point, so m_EmployeeDAO exists.
        InitializeClass()
    End Sub

    Private Sub InitializeClass()
        ' Perform additional tasks specific to this Facade
    End Sub

    ' Responsible for creating a new Employee object and populating it with a single record from the database
    Public Function GetEmployee(ByVal EmployeeID As Integer) As Common.Business.Employee
        Dim retVal As Common.Business.Employee
        ' The ID is not range-checked here, so zero or negative values go straight to the DAO.
        retVal = m_EmployeeDAO.GetByPrimaryKey(EmployeeID)
        Return retVal
    End Function

    ' Returns a collection of business objects populated from the database based on the where parameter.
    Public Function GetEmployeeListWhere(ByVal sql As String) As List(Of Common.Business.Employee)
        ' The condition reaches the DAO unchanged, so the caller must supply valid SQL for it.
        Return m_EmployeeDAO.GetEmployeesWhere(sql)
    End Function

    'Returns a DataTable containing all employees that meet the criteria specified by the sql
    Public Function GetEmployeeTableWhere(ByVal sql As String) As Schema.EmployeeTable
        Return m_EmployeeDAO.GetEmployeeTableWhere(sql)
    End Function


    ' Responsible for inserting a record in the database
    Public Function InsertEmployee(ByVal biz As Common.Business.Employee) As Integer
        Dim results As Integer
        results = m_EmployeeDAO.Insert(biz)
        Return results
    End Function

    ' Responsible for updating a record in the database
    Public Sub UpdateEmployee(ByVal biz As Common.Business.Employee)
        ' Nothing is returned, so no row count reaches the caller.
        m_EmployeeDAO.Update(biz)
    End Sub

    ' Responsible for deleting a record from the database
    Public Sub DeleteEmployee(ByVal ID As Integer)
        m_EmployeeDAO.Delete(ID)
    End Sub


    ' Reponsible for returning all Employee from the database.
    Public Function GetAllEmployees() As List(Of Common.Business.Employee)
        Dim retVal As List(Of Common.Business.Employee)
        retVal = m_EmployeeDAO.GetAllEmployees()
        Return retVal
    End Function

    ' Comment: Retrieves a collection of Employees based on a foreign key.
    Public Function GetEmployeesByCityID(ByVal CityID As Integer) As List(Of Common.Business.Employee)
        Dim sql As String
        ' For CityID 4 this builds "[CityID]=4". The brackets quote the column name, and only an
        ' integer is appended.
        sql = "[CityID]=" + CityID.ToString

        Return m_EmployeeDAO.GetEmployeesWhere(sql)
    End Function

    ' Comment: Retrieves a collection of Employees based on a foreign key.
    Public Function GetEmployeesByCodeID(ByVal CodeID As Integer) As List(Of Common.Business.Employee)
        Dim sql As String
        ' For CodeID 2 this gives "[CodeID]=2".
        sql = "[CodeID]=" + CodeID.ToString

        Return m_EmployeeDAO.GetEmployeesWhere(sql)
    End Function

    ' Comment: Retrieves a collection of Employees based on a foreign key.
    Public Function GetEmployeesByDepartmentID(ByVal DepartmentID As Integer) As List(Of Common.Business.Employee)
        Dim sql As String
        ' For DepartmentID 8 this gives "[DepartmentID]=8".
        sql = "[DepartmentID]=" + DepartmentID.ToString

        Return m_EmployeeDAO.GetEmployeesWhere(sql)
    End Function

    ' Comment: Retrieves a collection of Employees based on a foreign key.
    Public Function GetEmployeesByDistrictID(ByVal DistrictID As Integer) As List(Of Common.Business.Employee)
        Dim sql As String
        ' For DistrictID 12 this gives "[DistrictID]=12".
        sql = "[DistrictID]=" + DistrictID.ToString

        Return m_EmployeeDAO.GetEmployeesWhere(sql)
    End Function

    ' Comment: Retrieves a collection of Employees based on a foreign key.
    Public Function GetEmployeesByGenderTypeID(ByVal GenderTypeID As Integer) As List(Of Common.Business.Employee)
        Dim sql As String
        ' For GenderTypeID 1 this gives "[GenderTypeID]=1".
        sql = "[GenderTypeID]=" + GenderTypeID.ToString

        Return m_EmployeeDAO.GetEmployeesWhere(sql)
    End Function

    ' Comment: Retrieves a collection of Employees based on a foreign key.
    Public Function GetEmployeesByLaborerID(ByVal LaborerID As Integer) As List(Of Common.Business.Employee)
        Dim sql As String
        ' For LaborerID 3 this gives "[LaborerID]=3".
        sql = "[LaborerID]=" + LaborerID.ToString

        Return m_EmployeeDAO.GetEmployeesWhere(sql)
    End Function

    ' Comment: Retrieves a collection of Employees based on a foreign key.
    Public Function GetEmployeesByLocationID(ByVal LocationID As Integer) As List(Of Common.Business.Employee)
        Dim sql As String
        ' For LocationID 6 this gives "[LocationID]=6".
        sql = "[LocationID]=" + LocationID.ToString

        Return m_EmployeeDAO.GetEmployeesWhere(sql)
    End Function

    ' Comment: Retrieves a collection of Employees based on a foreign key.
    Public Function GetEmployeesByMobilityTypeID(ByVal MobilityTypeID As Integer) As List(Of Common.Business.Employee)
        Dim sql As String
        ' For MobilityTypeID 2 this gives "[MobilityTypeID]=2".
        sql = "[MobilityTypeID]=" + MobilityTypeID.ToString

        Return m_EmployeeDAO.GetEmployeesWhere(sql)
    End Function

    ' Comment: Retrieves a collection of Employees based on a foreign key.
    Public Function GetEmployeesByPlanID(ByVal PlanID As Integer) As List(Of Common.Business.Employee)
        Dim sql As String
        ' For PlanID 10 this gives "[PlanID]=10".
        sql = "[PlanID]=" + PlanID.ToString

        Return m_EmployeeDAO.GetEmployeesWhere(sql)
    End Function

    ' Comment: Retrieves a collection of Employees based on a foreign key.
    Public Function GetEmployeesByPositionID(ByVal PositionID As Integer) As List(Of Common.Business.Employee)
        Dim sql As String
        ' For PositionID 5 this gives "[PositionID]=5".
        sql = "[PositionID]=" + PositionID.ToString

        Return m_EmployeeDAO.GetEmployeesWhere(sql)
    End Function

    ' Comment: Retrieves a collection of Employees based on a foreign key.
    Public Function GetEmployeesByReferenceID(ByVal ReferenceID As Integer) As List(Of Common.Business.Employee)
        Dim sql As String
        ' For ReferenceID 7 this gives "[ReferenceID]=7".
        sql = "[ReferenceID]=" + ReferenceID.ToString

        Return m_EmployeeDAO.GetEmployeesWhere(sql)
    End Function

    ' Comment: Retrieves a collection of Employees based on a foreign key.
    Public Function GetEmployeesByStatusID(ByVal StatusID As Integer) As List(Of Common.Business.Employee)
        Dim sql As String
        ' For StatusID 2 this gives "[StatusID]=2".
        sql = "[StatusID]=" + StatusID.ToString

        Return m_EmployeeDAO.GetEmployeesWhere(sql)
    End Function

    ' Comment: Retrieves a collection of Employees based on a foreign key.
    Public Function GetEmployeesByVeteranTypeID(ByVal VeteranTypeID As Integer) As List(Of Common.Business.Employee)
        Dim sql As String
        ' For VeteranTypeID 1 this gives "[VeteranTypeID]=1".
        sql = "[VeteranTypeID]=" + VeteranTypeID.ToString

        Return m_EmployeeDAO.GetEmployeesWhere(sql)
    End Function

End Class
End Namespace
