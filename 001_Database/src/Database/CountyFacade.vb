Namespace Database
''' <summary>
''' Serializable wrapper that sends every call to one CountyDAO created with the facade; it adds no
''' checks of its own.
''' </summary>
<Serializable()> Public Class CountyFacade

    Private m_CountyDAO As Access.CountyDAO = New Access.CountyDAO()
    Private m_Count As Integer = 0

    'Returns the count of records in the database.
    Public ReadOnly Property Count() As Integer
        Get
            ' Each read of Count runs a fresh count through the DAO, so two reads cost two
            ' queries; m_Count only keeps the last value.
            m_Count = m_CountyDAO.Count()
            Return m_Count
        End Get
    End Property


    Public Sub New()
        ' Field initializers have already run by this point, so m_CountyDAO exists.
        InitializeClass()
    End Sub

    Private Sub InitializeClass()
        ' Perform additional tasks specific to this Facade
    End Sub

    ' Responsible for creating a new County object and populating it with a single record from the database
    Public Function GetCounty(ByVal CountyID As Integer) As Common.Business.County
        Dim retVal As Common.Business.County
        retVal = m_CountyDAO.GetByPrimaryKey(CountyID)
        Return retVal
    End Function

    ' Returns a collection of business objects populated from the database based on the where parameter.
    Public Function GetCountyListWhere(ByVal sql As String) As List(Of Common.Business.County)
        ' The condition reaches the DAO unchanged, so the caller must supply valid SQL for it.
        Return m_CountyDAO.GetCountiesWhere(sql)
    End Function

    'Returns a DataTable containing all counties that meet the criteria specified by the sql
    Public Function GetCountyTableWhere(ByVal sql As String) As Schema.CountyTable
        Return m_CountyDAO.GetCountyTableWhere(sql)
    End Function


    ' Responsible for inserting a record in the database
    Public Function InsertCounty(ByVal biz As Common.Business.County) As Integer
        Dim results As Integer
        results = m_CountyDAO.Insert(biz)
        Return results
    End Function

    ' Responsible for updating a record in the database
    Public Sub UpdateCounty(ByVal biz As Common.Business.County)
        ' Nothing is returned, so no row count reaches the caller.
        m_CountyDAO.Update(biz)
    End Sub

    ' Responsible for deleting a record from the database
    Public Sub DeleteCounty(ByVal ID As Integer)
        m_CountyDAO.Delete(ID)
    End Sub


    ' Reponsible for returning all County from the database.
    Public Function GetAllCounties() As List(Of Common.Business.County)
        Dim retVal As List(Of Common.Business.County)
        retVal = m_CountyDAO.GetAllCounties()
        Return retVal
    End Function


End Class
End Namespace
