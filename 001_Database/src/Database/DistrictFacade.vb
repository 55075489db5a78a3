Namespace Database
''' <summary>
''' Serializable wrapper that sends every call to one DistrictDAO created with the facade; it adds
''' no checks of its own.
''' </summary>
<Serializable()> Public Class DistrictFacade

    Private m_DistrictDAO As Access.DistrictDAO = New Access.DistrictDAO()
    Private m_Count As Integer = 0

    'Returns the count of records in the database.
    Public ReadOnly Property Count() As Integer
        Get
            ' Each read of Count runs a fresh count through the DAO, so two reads cost two
            ' queries; m_Count only keeps the last value.
            m_Count = m_DistrictDAO.Count()
            Return m_Count
        End Get
    End Property


    Public Sub New()
        ' Field initializers have already run by this point, so m_DistrictDAO exists.
        InitializeClass()
    End Sub

    Private Sub InitializeClass()
        ' Perform additional tasks specific to this Facade
    End Sub

    ' Responsible for creating a new District object and populating it with a single record from the database
    Public Function GetDistrict(ByVal DistrictID As Integer) As Common.Business.District
        Dim retVal As Common.Business.District
        retVal = m_DistrictDAO.GetByPrimaryKey(DistrictID)
        Return retVal
    End Function

    ' Returns a collection of business objects populated from the database based on the where parameter.
    Public Function GetDistrictListWhere(ByVal sql As String) As List(Of Common.Business.District)
        ' The condition reaches the DAO unchanged, so the caller must supply valid SQL for it.
        Return m_DistrictDAO.GetDistrictsWhere(sql)
    End Function

    'Returns a DataTable containing all districts that meet the criteria specified by the sql
    Public Function GetDistrictTableWhere(ByVal sql As String) As Schema.DistrictTable
        Return m_DistrictDAO.GetDistrictTableWhere(sql)
    End Function


    ' Responsible for inserting a record in the database
    Public Function InsertDistrict(ByVal biz As Common.Business.District) As Integer
        Dim results As Integer
        results = m_DistrictDAO.Insert(biz)
        Return results
    End Function

    ' Responsible for updating a record in the database
    Public Sub UpdateDistrict(ByVal biz As Common.Business.District)
        m_DistrictDAO.Update(biz)
    End Sub

    ' Responsible for deleting a record from the database
    Public Sub DeleteDistrict(ByVal ID As Integer)
        m_DistrictDAO.Delete(ID)
    End Sub


    ' Reponsible for returning all District from the database.
    Public Function GetAllDistricts() As List(Of Common.Business.District)
        Dim retVal As List(Of Common.Business.District)
        retVal = m_DistrictDAO.GetAllDistricts()
        Return retVal
    End Function

    ' Comment: Retrieves a collection of Districts based on a foreign key.
    Public Function GetDistrictsByCountryID(ByVal CountryID As Integer) As List(Of Common.Business.District)
        Dim sql As String
        ' For CountryID 1 this builds "[CountryID]=1"; only an integer follows the bracketed
        ' column.
        sql = "[CountryID]=" + CountryID.ToString

        Return m_DistrictDAO.GetDistrictsWhere(sql)
    End Function

End Class
End Namespace
