Namespace Database
''' <summary>
''' Serializable wrapper that sends every call to one AccountTypeDAO created with the facade; it adds no
''' checks of its own.
''' </summary>
<Serializable()> Public Class AccountTypeFacade

    ''' <summary>
    ''' Every read and write on this facade goes through this single DAO instance.
    ''' </summary>
    Private m_AccountTypeDAO As Access.AccountTypeDAO = New Access.AccountTypeDAO()

    Public Sub New()
        ' Field initializers have already run by this point, so m_AccountTypeDAO exists.
        InitializeClass()
    End Sub

    Private Sub InitializeClass()
        ' Perform additional tasks specific to this Facade
    End Sub

    ' Returns a collection of business objects populated from the database based on the where parameter.
    Public Function GetAccountTypeListWhere(ByVal sql As String) As List(Of Common.Business.AccountType)
        ' The condition reaches the DAO unchanged, so the caller must supply valid SQL for it.
        Return m_AccountTypeDAO.GetAccountTypesWhere(sql)
    End Function

    'Returns a DataTable containing all account types that meet the criteria specified by the sql
    Public Function GetAccountTypeTableWhere(ByVal sql As String) As Schema.AccountTypeTable
        Return m_AccountTypeDAO.GetAccountTypeTableWhere(sql)
    End Function


    ' Responsible for inserting a record in the database
    Public Function InsertAccountType(ByVal biz As Common.Business.AccountType) As Integer
        Dim results As Integer
        results = m_AccountTypeDAO.Insert(biz)
        Return results
    End Function

    ' Responsible for updating a record in the database
    Public Sub UpdateAccountType(ByVal biz As Common.Business.AccountType)
        m_AccountTypeDAO.Update(biz)
    End Sub

    ' Responsible for deleting a record from the database
    Public Sub DeleteAccountType(ByVal ID As Integer)
        m_AccountTypeDAO.Delete(ID)
    End Sub


    ' Reponsible for returning all AccountType from the database.
    Public Function GetAllAccountTypes() As List(Of Common.Business.AccountType)
        Dim retVal As List(Of Common.Business.AccountType)
        retVal = m_AccountTypeDAO.GetAllAccountTypes()
        Return retVal
    End Function


End Class
End Namespace
