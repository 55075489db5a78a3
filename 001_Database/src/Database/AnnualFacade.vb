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

    Public Sub New()
        ' Field initializers have already run by this point, so m_AnnualDAO exists.
        InitializeClass()
    End Sub

    Private Sub InitializeClass()
        ' Perform additional tasks specific to this Facade
    End Sub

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
