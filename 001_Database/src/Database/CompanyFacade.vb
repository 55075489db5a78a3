Namespace Database
''' <summary>
''' Serializable wrapper around one CompanyDAO created with the facade; the By methods below only
''' build a where condition for it.
''' </summary>
<Serializable()> Public Class CompanyFacade

    Private m_CompanyDAO As Access.CompanyDAO = New Access.CompanyDAO()
    Private m_Count As Integer = 0

    'Returns the count of records in the database.
    Public ReadOnly Property Count() As Integer
        Get
            ' Each read of Count runs a fresh count through the DAO; m_Count only keeps the last
            ' value.
            m_Count = m_CompanyDAO.Count()
            Return m_Count
        End Get
    End Property


    Public Sub New()
        ' Field initializers have already run by this point, so m_CompanyDAO exists.
        InitializeClass()
    End Sub

    Private Sub InitializeClass()
        ' Perform additional tasks specific to this Facade
    End Sub

    ' Responsible for creating a new Company object and populating it with a single record from the database
    Public Function GetCompany(ByVal CompanyID As Integer) As Common.Business.Company
        Dim retVal As Common.Business.Company
        retVal = m_CompanyDAO.GetByPrimaryKey(CompanyID)
        Return retVal
    End Function

    ' Returns a collection of business objects populated from the database based on the where parameter.
    Public Function GetCompanyListWhere(ByVal sql As String) As List(Of Common.Business.Company)
        ' The condition reaches the DAO unchanged, so the caller must supply valid SQL for it.
        Return m_CompanyDAO.GetCompaniesWhere(sql)
    End Function

    'Returns a DataTable containing all companies that meet the criteria specified by the sql
    Public Function GetCompanyTableWhere(ByVal sql As String) As Schema.CompanyTable
        Return m_CompanyDAO.GetCompanyTableWhere(sql)
    End Function


    ' Responsible for inserting a record in the database
    Public Function InsertCompany(ByVal biz As Common.Business.Company) As Integer
        Dim results As Integer
        results = m_CompanyDAO.Insert(biz)
        Return results
    End Function

    ' Responsible for updating a record in the database
    Public Sub UpdateCompany(ByVal biz As Common.Business.Company)
        m_CompanyDAO.Update(biz)
    End Sub

    ' Responsible for deleting a record from the database
    Public Sub DeleteCompany(ByVal ID As Integer)
        m_CompanyDAO.Delete(ID)
    End Sub


    ' Reponsible for returning all Company from the database.
    Public Function GetAllCompanies() As List(Of Common.Business.Company)
        Dim retVal As List(Of Common.Business.Company)
        retVal = m_CompanyDAO.GetAllCompanies()
        Return retVal
    End Function

    ' Comment: Retrieves a collection of Companies based on a foreign key.
    Public Function GetCompaniesByDistrictID(ByVal DistrictID As Integer) As List(Of Common.Business.Company)
        Dim sql As String
        ' For DistrictID 12 this builds "[DistrictID]=12". The brackets quote the column name, and
        ' only an integer is appended.
        sql = "[DistrictID]=" + DistrictID.ToString

        Return m_CompanyDAO.GetCompaniesWhere(sql)
    End Function

    ' Comment: Retrieves a collection of Companies based on a foreign key.
    Public Function GetCompaniesByCityID(ByVal CityID As Integer) As List(Of Common.Business.Company)
        Dim sql As String
        ' For CityID 4 this gives "[CityID]=4".
        sql = "[CityID]=" + CityID.ToString

        Return m_CompanyDAO.GetCompaniesWhere(sql)
    End Function

    ' Comment: Retrieves a collection of Companies based on a foreign key.
    Public Function GetCompaniesByCountyID(ByVal CountyID As Integer) As List(Of Common.Business.Company)
        Dim sql As String
        ' For CountyID 9 this gives "[CountyID]=9".
        sql = "[CountyID]=" + CountyID.ToString

        Return m_CompanyDAO.GetCompaniesWhere(sql)
    End Function

End Class
End Namespace
