Namespace Database
''' <summary>
''' Serializable wrapper that sends every call to one LaborerDAO created with the facade; it adds no
''' checks of its own.
''' </summary>
<Serializable()> Public Class LaborerFacade

    Private m_LaborerDAO As Access.LaborerDAO = New Access.LaborerDAO()
    Private m_Count As Integer = 0

    'Returns the count of records in the database.
    Public ReadOnly Property Count() As Integer
        Get
            ' Each read of Count runs a fresh count through the DAO, so two reads cost two
            ' queries; m_Count only keeps the last value.
            m_Count = m_LaborerDAO.Count()
            Return m_Count
        End Get
    End Property


    Public Sub New()
        ' Field initializers have already run by this point, so m_LaborerDAO exists.
        InitializeClass()
    End Sub

    Private Sub InitializeClass()
        ' Perform additional tasks specific to this Facade
    End Sub

    ' Responsible for creating a new Laborer object and populating it with a single record from the database
    Public Function GetLaborer(ByVal LaborerID As Integer) As Common.Business.Laborer
        Dim retVal As Common.Business.Laborer
        retVal = m_LaborerDAO.GetByPrimaryKey(LaborerID)
        Return retVal
    End Function

    ' Returns a collection of business objects populated from the database based on the where parameter.
    Public Function GetLaborerListWhere(ByVal sql As String) As List(Of Common.Business.Laborer)
        ' The condition reaches the DAO unchanged, so the caller must supply valid SQL for it.
        Return m_LaborerDAO.GetLaborersWhere(sql)
    End Function

    'Returns a DataTable containing all laborers that meet the criteria specified by the sql
    Public Function GetLaborerTableWhere(ByVal sql As String) As Schema.LaborerTable
        Return m_LaborerDAO.GetLaborerTableWhere(sql)
    End Function


    ' Responsible for inserting a record in the database
    Public Function InsertLaborer(ByVal biz As Common.Business.Laborer) As Integer
        Dim results As Integer
        results = m_LaborerDAO.Insert(biz)
        Return results
    End Function

    ' Responsible for updating a record in the database
    Public Sub UpdateLaborer(ByVal biz As Common.Business.Laborer)
        m_LaborerDAO.Update(biz)
    End Sub

    ' Responsible for deleting a record from the database
    Public Sub DeleteLaborer(ByVal ID As Integer)
        ' Nothing is returned, so the caller cannot tell here whether a row was removed.
        m_LaborerDAO.Delete(ID)
    End Sub


    ' Reponsible for returning all Laborer from the database.
    Public Function GetAllLaborers() As List(Of Common.Business.Laborer)
        Dim retVal As List(Of Common.Business.Laborer)
        retVal = m_LaborerDAO.GetAllLaborers()
        Return retVal
    End Function


End Class
End Namespace
