Namespace Database
''' <summary>
''' Serializable wrapper that sends every call to one DepartmentDAO created with the facade; it adds
''' no checks of its own.
''' </summary>
<Serializable()> Public Class DepartmentFacade

    Private m_DepartmentDAO As Access.DepartmentDAO = New Access.DepartmentDAO()
    Private m_Count As Integer = 0

    'Returns the count of records in the database.
    Public ReadOnly Property Count() As Integer
        Get
            ' Each read of Count runs a fresh count through the DAO, so two reads cost two
            ' queries; m_Count only keeps the last value.
            m_Count = m_DepartmentDAO.Count()
            Return m_Count
        End Get
    End Property


    Public Sub New()
        ' Field initializers have already run by this point, so m_DepartmentDAO exists.
        InitializeClass()
    End Sub

    Private Sub InitializeClass()
        ' Perform additional tasks specific to this Facade
    End Sub

    ' Responsible for creating a new Department object and populating it with a single record from the database
    Public Function GetDepartment(ByVal DepartmentID As Integer) As Common.Business.Department
        Dim retVal As Common.Business.Department
        retVal = m_DepartmentDAO.GetByPrimaryKey(DepartmentID)
        Return retVal
    End Function

    ' Returns a collection of business objects populated from the database based on the where parameter.
    Public Function GetDepartmentListWhere(ByVal sql As String) As List(Of Common.Business.Department)
        ' The condition reaches the DAO unchanged, so the caller must supply valid SQL for it.
        Return m_DepartmentDAO.GetDepartmentsWhere(sql)
    End Function

    'Returns a DataTable containing all departments that meet the criteria specified by the sql
    Public Function GetDepartmentTableWhere(ByVal sql As String) As Schema.DepartmentTable
        Return m_DepartmentDAO.GetDepartmentTableWhere(sql)
    End Function


    ' Responsible for inserting a record in the database
    Public Function InsertDepartment(ByVal biz As Common.Business.Department) As Integer
        Dim results As Integer
        results = m_DepartmentDAO.Insert(biz)
        Return results
    End Function

    ' Responsible for updating a record in the database
    Public Sub UpdateDepartment(ByVal biz As Common.Business.Department)
        m_DepartmentDAO.Update(biz)
    End Sub

    ' Responsible for deleting a record from the database
    Public Sub DeleteDepartment(ByVal ID As Integer)
        m_DepartmentDAO.Delete(ID)
    End Sub


    ' Reponsible for returning all Department from the database.
    Public Function GetAllDepartments() As List(Of Common.Business.Department)
        Dim retVal As List(Of Common.Business.Department)
        retVal = m_DepartmentDAO.GetAllDepartments()
        Return retVal
    End Function

    ' Comment: Retrieves a collection of Departments based on a foreign key.
    Public Function GetDepartmentsByLocationID(ByVal LocationID As Integer) As List(Of Common.Business.Department)
        Dim sql As String
        ' For LocationID 6 this builds "[LocationID]=6"; only an integer is appended after the
        ' bracketed column name.
        sql = "[LocationID]=" + LocationID.ToString

        Return m_DepartmentDAO.GetDepartmentsWhere(sql)
    End Function

End Class
End Namespace
