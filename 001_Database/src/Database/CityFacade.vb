Namespace Database
''' <summary>
''' Serializable wrapper that sends every call to one CityDAO created with the facade; it adds no
''' checks of its own.
''' </summary>
<Serializable()> Public Class CityFacade

    ''' <summary>
    ''' Every read and write on this facade goes through this single DAO instance.
    ''' </summary>
    Private m_CityDAO As Access.CityDAO = New Access.CityDAO()
    Private m_Count As Integer = 0

    'Returns the count of records in the database.
    Public ReadOnly Property Count() As Integer
        Get
            ' Each read of Count runs a fresh count through the DAO, so two reads cost two
            ' queries; m_Count only keeps the last value.
            m_Count = m_CityDAO.Count()
            Return m_Count
        End Get
    End Property


    Public Sub New()
        ' Field initializers have already run by this point, so m_CityDAO exists.
        InitializeClass()
    End Sub

    Private Sub InitializeClass()
        ' Perform additional tasks specific to this Facade
    End Sub

    ' Responsible for creating a new City object and populating it with a single record from the database
    Public Function GetCity(ByVal CityID As Integer) As Common.Business.City
        Dim retVal As Common.Business.City
        retVal = m_CityDAO.GetByPrimaryKey(CityID)
        Return retVal
    End Function

    ' Returns a collection of business objects populated from the database based on the where parameter.
    Public Function GetCityListWhere(ByVal sql As String) As List(Of Common.Business.City)
        ' The condition reaches the DAO unchanged, so the caller must supply valid SQL for it.
        Return m_CityDAO.GetCitiesWhere(sql)
    End Function

    'Returns a DataTable containing all cities that meet the criteria specified by the sql
    Public Function GetCityTableWhere(ByVal sql As String) As Schema.CityTable
        Return m_CityDAO.GetCityTableWhere(sql)
    End Function


    ' Responsible for inserting a record in the database
    Public Function InsertCity(ByVal biz As Common.Business.City) As Integer
        Dim results As Integer
        results = m_CityDAO.Insert(biz)
        Return results
    End Function

    ' Responsible for updating a record in the database
    Public Sub UpdateCity(ByVal biz As Common.Business.City)
        m_CityDAO.Update(biz)
    End Sub

    ' Responsible for deleting a record from the database
    Public Sub DeleteCity(ByVal ID As Integer)
        m_CityDAO.Delete(ID)
    End Sub


    ' Reponsible for returning all City from the database.
    Public Function GetAllCities() As List(Of Common.Business.City)
        Dim retVal As List(Of Common.Business.City)
        retVal = m_CityDAO.GetAllCities()
        Return retVal
    End Function


End Class
End Namespace
