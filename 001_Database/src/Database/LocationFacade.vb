Namespace Database
''' <summary>
''' Serializable wrapper around one LocationDAO created with the facade; the By methods only build a
''' where condition for it.
''' </summary>
<Serializable()> Public Class LocationFacade

    Private m_LocationDAO As Access.LocationDAO = New Access.LocationDAO()
    Private m_Count As Integer = 0

    'Returns the count of records in the database.
    Public ReadOnly Property Count() As Integer
        Get
            ' Each read of Count runs a fresh count through the DAO, so two reads cost two
            ' queries; m_Count only keeps the last value.
            m_Count = m_LocationDAO.Count()
            Return m_Count
        End Get
    End Property


    Public Sub New()
        ' Field initializers have already run by this point, so m_LocationDAO exists.
        InitializeClass()
    End Sub

    Private Sub InitializeClass()
        ' Perform additional tasks specific to this Facade
    End Sub

    ' Responsible for creating a new Location object and populating it with a single record from the database
    Public Function GetLocation(ByVal LocationID As Integer) As Common.Business.Location
        Dim retVal As Common.Business.Location
        retVal = m_LocationDAO.GetByPrimaryKey(LocationID)
        Return retVal
    End Function

    ' Returns a collection of business objects populated from the database based on the where parameter.
    Public Function GetLocationListWhere(ByVal sql As String) As List(Of Common.Business.Location)
        ' The condition reaches the DAO unchanged, so the caller must supply valid SQL for it.
        Return m_LocationDAO.GetLocationsWhere(sql)
    End Function

    'Returns a DataTable containing all locations that meet the criteria specified by the sql
    Public Function GetLocationTableWhere(ByVal sql As String) As Schema.LocationTable
        Return m_LocationDAO.GetLocationTableWhere(sql)
    End Function


    ' Responsible for inserting a record in the database
    Public Function InsertLocation(ByVal biz As Common.Business.Location) As Integer
        Dim results As Integer
        results = m_LocationDAO.Insert(biz)
        Return results
    End Function

    ' Responsible for updating a record in the database
    Public Sub UpdateLocation(ByVal biz As Common.Business.Location)
        m_LocationDAO.Update(biz)
    End Sub

    ' Responsible for deleting a record from the database
    Public Sub DeleteLocation(ByVal ID As Integer)
        m_LocationDAO.Delete(ID)
    End Sub


    ' Reponsible for returning all Location from the database.
    Public Function GetAllLocations() As List(Of Common.Business.Location)
        Dim retVal As List(Of Common.Business.Location)
        retVal = m_LocationDAO.GetAllLocations()
        Return retVal
    End Function

    ' Comment: Retrieves a collection of Locations based on a foreign key.
    Public Function GetLocationsByCompanyID(ByVal CompanyID As Integer) As List(Of Common.Business.Location)
        Dim sql As String
        ' For CompanyID 14 this builds "[CompanyID]=14"; only an integer is appended after the
        ' bracketed column name.
        sql = "[CompanyID]=" + CompanyID.ToString

        Return m_LocationDAO.GetLocationsWhere(sql)
    End Function

    ' Comment: Retrieves a collection of Locations based on a foreign key.
    Public Function GetLocationsByCountryID(ByVal CountryID As Integer) As List(Of Common.Business.Location)
        Dim sql As String
        ' For CountryID 1 this gives "[CountryID]=1".
        sql = "[CountryID]=" + CountryID.ToString

        Return m_LocationDAO.GetLocationsWhere(sql)
    End Function

End Class
End Namespace
