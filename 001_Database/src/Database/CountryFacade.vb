Namespace Database
''' <summary>
''' Serializable wrapper that sends every call to one CountryDAO created with the facade; it adds no
''' checks of its own.
''' </summary>
<Serializable()> Public Class CountryFacade

    Private m_CountryDAO As Access.CountryDAO = New Access.CountryDAO()
    Private m_Count As Integer = 0

    'Returns the count of records in the database.
    Public ReadOnly Property Count() As Integer
        Get
            ' Each read of Count runs a fresh count through the DAO, so two reads cost two
            ' queries; m_Count only keeps the last value.
            m_Count = m_CountryDAO.Count()
            Return m_Count
        End Get
    End Property


    Public Sub New()
        ' Field initializers have already run by this point, so m_CountryDAO exists.
        InitializeClass()
    End Sub

    Private Sub InitializeClass()
        ' Perform additional tasks specific to this Facade
    End Sub

    ' Responsible for creating a new Country object and populating it with a single record from the database
    Public Function GetCountry(ByVal CountryID As Integer) As Common.Business.Country
        Dim retVal As Common.Business.Country
        ' The ID is not range-checked here, so zero or negative values go straight to the DAO.
        retVal = m_CountryDAO.GetByPrimaryKey(CountryID)
        Return retVal
    End Function

    ' Returns a collection of business objects populated from the database based on the where parameter.
    Public Function GetCountryListWhere(ByVal sql As String) As List(Of Common.Business.Country)
        ' The condition reaches the DAO unchanged.
        Return m_CountryDAO.GetCountriesWhere(sql)
    End Function

    'Returns a DataTable containing all countries that meet the criteria specified by the sql
    Public Function GetCountryTableWhere(ByVal sql As String) As Schema.CountryTable
        Return m_CountryDAO.GetCountryTableWhere(sql)
    End Function


    ' Responsible for inserting a record in the database
    Public Function InsertCountry(ByVal biz As Common.Business.Country) As Integer
        Dim results As Integer
        results = m_CountryDAO.Insert(biz)
        Return results
    End Function

    ' Responsible for updating a record in the database
    Public Sub UpdateCountry(ByVal biz As Common.Business.Country)
        m_CountryDAO.Update(biz)
    End Sub

    ' Responsible for deleting a record from the database
    Public Sub DeleteCountry(ByVal ID As Integer)
        m_CountryDAO.Delete(ID)
    End Sub


    ' Reponsible for returning all Country from the database.
    Public Function GetAllCountries() As List(Of Common.Business.Country)
        Dim retVal As List(Of Common.Business.Country)
        retVal = m_CountryDAO.GetAllCountries()
        Return retVal
    End Function


End Class
End Namespace
