Namespace Database
''' <summary>
''' Serializable wrapper that sends every call to one AnnualDAO created with the facade; it adds no
''' checks of its own.
''' </summary>
<Serializable()> Public Class AnnualFacade

    ''' <summary>
    ''' Every read and write on this facade goes through this single DAO instance.
    ''' </summary>
    Private m_AnnualDAO As Access.AnnualDAO = New Access.AnnualDAO()
    Private m_Count As Integer = 0

    'Returns the count of records in the database.
    Public ReadOnly Property Count() As Integer
        Get
            ' Each read of Count runs a fresh count through the DAO, so two reads cost two
            ' queries; m_Count only keeps the last value.
            m_Count = m_AnnualDAO.Count()
            Return m_Count
        End Get
    End Property


    Public Sub New()
        ' Field initializers have already run by this point, so m_AnnualDAO exists.
        InitializeClass()
    End Sub

    Private Sub InitializeClass()
        ' Perform additional tasks specific to this Facade
    End Sub

    ' Responsible for creating a new Annual object and populating it with a single record from the database
    Public Function GetAnnual(ByVal AnnualID As Integer) As Common.Business.Annual
        Dim retVal As Common.Business.Annual
        retVal = m_AnnualDAO.GetByPrimaryKey(AnnualID)
        Return retVal
    End Function

    ' Returns a collection of business objects populated from the database based on the where parameter.
    Public Function GetAnnualListWhere(ByVal sql As String) As List(Of Common.Business.Annual)
        ' The condition reaches the DAO unchanged, so the caller must supply valid SQL for it.
        Return m_AnnualDAO.GetAnnualsWhere(sql)
    End Function

    'Returns a DataTable containing all annuals that meet the criteria specified by the sql
    Public Function GetAnnualTableWhere(ByVal sql As String) As Schema.AnnualTable
        Return m_AnnualDAO.GetAnnualTableWhere(sql)
    End Function


    ' Responsible for inserting a record in the database
    Public Function InsertAnnual(ByVal biz As Common.Business.Annual) As Integer
        Dim results As Integer
        results = m_AnnualDAO.Insert(biz)
        Return results
    End Function

    ' Responsible for updating a record in the database
    Public Sub UpdateAnnual(ByVal biz As Common.Business.Annual)
        m_AnnualDAO.Update(biz)
    End Sub

    ' Responsible for deleting a record from the database
    Public Sub DeleteAnnual(ByVal ID As Integer)
        m_AnnualDAO.Delete(ID)
    End Sub


    ' Reponsible for returning all Annual from the database.
    Public Function GetAllAnnuals() As List(Of Common.Business.Annual)
        Dim retVal As List(Of Common.Business.Annual)
        retVal = m_AnnualDAO.GetAllAnnuals()
        Return retVal
    End Function


End Class
End Namespace
