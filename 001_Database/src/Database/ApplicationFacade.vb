Namespace Database
''' <summary>
''' Serializable wrapper that sends every call to one ApplicationDAO created with the facade; it adds no
''' checks of its own.
''' </summary>
<Serializable()> Public Class ApplicationFacade

    ''' <summary>
    ''' Every read and write on this facade goes through this single DAO instance.
    ''' </summary>
    Private m_ApplicationDAO As Access.ApplicationDAO = New Access.ApplicationDAO()

    Public Sub New()
        ' Field initializers have already run by this point, so m_ApplicationDAO exists.
        InitializeClass()
    End Sub

    Private Sub InitializeClass()
        ' Perform additional tasks specific to this Facade
    End Sub

    ' Returns a collection of business objects populated from the database based on the where parameter.
    Public Function GetApplicationListWhere(ByVal sql As String) As List(Of Common.Business.Application)
        ' The condition reaches the DAO unchanged, so the caller must supply valid SQL for it.
        Return m_ApplicationDAO.GetApplicationsWhere(sql)
    End Function

    'Returns a DataTable containing all applications that meet the criteria specified by the sql
    Public Function GetApplicationTableWhere(ByVal sql As String) As Schema.ApplicationTable
        Return m_ApplicationDAO.GetApplicationTableWhere(sql)
    End Function


    ' Responsible for inserting a record in the database
    Public Function InsertApplication(ByVal biz As Common.Business.Application) As Integer
        Dim results As Integer
        results = m_ApplicationDAO.Insert(biz)
        Return results
    End Function

    ' Responsible for updating a record in the database
    Public Sub UpdateApplication(ByVal biz As Common.Business.Application)
        m_ApplicationDAO.Update(biz)
    End Sub

    ' Responsible for deleting a record from the database
    Public Sub DeleteApplication(ByVal ID As Integer)
        m_ApplicationDAO.Delete(ID)
    End Sub


    ' Reponsible for returning all Application from the database.
    Public Function GetAllApplications() As List(Of Common.Business.Application)
        Dim retVal As List(Of Common.Business.Application)
        retVal = m_ApplicationDAO.GetAllApplications()
        Return retVal
    End Function


End Class
End Namespace
