Namespace Database
''' <summary>
''' Serializable wrapper that sends every call to one AccountDAO created with the facade; it adds no
''' checks of its own.
''' </summary>
<Serializable()> Public Class AccountFacade

    ''' <summary>
    ''' Every read and write on this facade goes through this single DAO instance.
    ''' </summary>
    Private m_AccountDAO As Access.AccountDAO = New Access.AccountDAO()

    Public Sub New()
        ' Field initializers have already run by this point, so m_AccountDAO exists.
        InitializeClass()
    End Sub

    Private Sub InitializeClass()
        ' Perform additional tasks specific to this Facade
    End Sub

    ' Returns a collection of business objects populated from the database based on the where parameter.
    Public Function GetAccountListWhere(ByVal sql As String) As List(Of Common.Business.Account)
        ' The condition reaches the DAO unchanged, so the caller must supply valid SQL for it.
        Return m_AccountDAO.GetAccountsWhere(sql)
    End Function

    'Returns a DataTable containing all accounts that meet the criteria specified by the sql
    Public Function GetAccountTableWhere(ByVal sql As String) As Schema.AccountTable
        Return m_AccountDAO.GetAccountTableWhere(sql)
    End Function


    ' Responsible for inserting a record in the database
    Public Function InsertAccount(ByVal biz As Common.Business.Account) As Integer
        Dim results As Integer
        results = m_AccountDAO.Insert(biz)
        Return results
    End Function

    ' Responsible for updating a record in the database
    Public Sub UpdateAccount(ByVal biz As Common.Business.Account)
        m_AccountDAO.Update(biz)
    End Sub

    ' Responsible for deleting a record from the database
    Public Sub DeleteAccount(ByVal ID As Integer)
        m_AccountDAO.Delete(ID)
    End Sub


    ' Reponsible for returning all Account from the database.
    Public Function GetAllAccounts() As List(Of Common.Business.Account)
        Dim retVal As List(Of Common.Business.Account)
        retVal = m_AccountDAO.GetAllAccounts()
        Return retVal
    End Function


End Class
End Namespace
