Namespace Database
''' <summary>
''' Serializable wrapper that sends every call to one ApplicantDAO created with the facade; it adds no
''' checks of its own.
''' </summary>
<Serializable()> Public Class ApplicantFacade

    ''' <summary>
    ''' Every read and write on this facade goes through this single DAO instance.
    ''' </summary>
    Private m_ApplicantDAO As Access.ApplicantDAO = New Access.ApplicantDAO()

    Public Sub New()
        ' Field initializers have already run by this point, so m_ApplicantDAO exists.
        InitializeClass()
    End Sub

    Private Sub InitializeClass()
        ' Perform additional tasks specific to this Facade
    End Sub

    ' Returns a collection of business objects populated from the database based on the where parameter.
    Public Function GetApplicantListWhere(ByVal sql As String) As List(Of Common.Business.Applicant)
        ' The condition reaches the DAO unchanged, so the caller must supply valid SQL for it.
        Return m_ApplicantDAO.GetApplicantsWhere(sql)
    End Function

    'Returns a DataTable containing all applicants that meet the criteria specified by the sql
    Public Function GetApplicantTableWhere(ByVal sql As String) As Schema.ApplicantTable
        Return m_ApplicantDAO.GetApplicantTableWhere(sql)
    End Function


    ' Responsible for inserting a record in the database
    Public Function InsertApplicant(ByVal biz As Common.Business.Applicant) As Integer
        Dim results As Integer
        results = m_ApplicantDAO.Insert(biz)
        Return results
    End Function

    ' Responsible for updating a record in the database
    Public Sub UpdateApplicant(ByVal biz As Common.Business.Applicant)
        m_ApplicantDAO.Update(biz)
    End Sub

    ' Responsible for deleting a record from the database
    Public Sub DeleteApplicant(ByVal ID As Integer)
        m_ApplicantDAO.Delete(ID)
    End Sub


    ' Reponsible for returning all Applicant from the database.
    Public Function GetAllApplicants() As List(Of Common.Business.Applicant)
        Dim retVal As List(Of Common.Business.Applicant)
        retVal = m_ApplicantDAO.GetAllApplicants()
        Return retVal
    End Function


End Class
End Namespace
