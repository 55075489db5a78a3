Namespace Database
''' <summary>
''' Serializable wrapper that sends every call to one AccrualDAO created with the facade; it adds no
''' checks of its own.
''' </summary>
<Serializable()> Public Class AccrualFacade

    ''' <summary>
    ''' Every read and write on this facade goes through this single DAO instance.
    ''' </summary>
    Private m_AccrualDAO As Access.AccrualDAO = New Access.AccrualDAO()

    Public Sub New()
        ' Field initializers have already run by this point, so m_AccrualDAO exists.
        InitializeClass()
    End Sub

    Private Sub InitializeClass()
        ' Perform additional tasks specific to this Facade
    End Sub

    ' Returns a collection of business objects populated from the database based on the where parameter.
    Public Function GetAccrualListWhere(ByVal sql As String) As List(Of Common.Business.Accrual)
        ' The condition reaches the DAO unchanged, so the caller must supply valid SQL for it.
        Return m_AccrualDAO.GetAccrualsWhere(sql)
    End Function

    'Returns a DataTable containing all accruals that meet the criteria specified by the sql
    Public Function GetAccrualTableWhere(ByVal sql As String) As Schema.AccrualTable
        Return m_AccrualDAO.GetAccrualTableWhere(sql)
    End Function


    ' Responsible for inserting a record in the database
    Public Function InsertAccrual(ByVal biz As Common.Business.Accrual) As Integer
        Dim results As Integer
        results = m_AccrualDAO.Insert(biz)
        Return results
    End Function

    ' Responsible for updating a record in the database
    Public Sub UpdateAccrual(ByVal biz As Common.Business.Accrual)
        m_AccrualDAO.Update(biz)
    End Sub

    ' Responsible for deleting a record from the database
    Public Sub DeleteAccrual(ByVal ID As Integer)
        m_AccrualDAO.Delete(ID)
    End Sub


    ' Reponsible for returning all Accrual from the database.
    Public Function GetAllAccruals() As List(Of Common.Business.Accrual)
        Dim retVal As List(Of Common.Business.Accrual)
        retVal = m_AccrualDAO.GetAllAccruals()
        Return retVal
    End Function


End Class
End Namespace
