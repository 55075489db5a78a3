Namespace Database
''' <summary>
''' Serializable wrapper that sends every call to one LoginDAO created with the facade; it adds no
''' checks of its own.
''' </summary>
<Serializable()> Public Class LoginFacade

    Private m_LoginDAO As Access.LoginDAO = New Access.LoginDAO()
    Private m_Count As Integer = 0

    'Returns the count of records in the database.
    Public ReadOnly Property Count() As Integer
        Get
            ' Each read of Count runs a fresh count through the DAO, so two reads cost two
            ' queries; m_Count only keeps the last value.
            m_Count = m_LoginDAO.Count()
            Return m_Count
        End Get
    End Property


    Public Sub New()
        ' Field initializers have already run by this point, so m_LoginDAO exists.
        InitializeClass()
    End Sub

    Private Sub InitializeClass()
        ' Perform additional tasks specific to this Facade
    End Sub

    ' Responsible for creating a new Login object and populating it with a single record from the database
    Public Function GetLogin(ByVal LoginID As Integer) As Common.Business.Login
        Dim retVal As Common.Business.Login
        retVal = m_LoginDAO.GetByPrimaryKey(LoginID)
        Return retVal
    End Function

    ' Returns a collection of business objects populated from the database based on the where parameter.
    Public Function GetLoginListWhere(ByVal sql As String) As List(Of Common.Business.Login)
        ' The condition reaches the DAO unchanged, so the caller must supply valid SQL for it.
        Return m_LoginDAO.GetLoginsWhere(sql)
    End Function

    'Returns a DataTable containing all logins that meet the criteria specified by the sql
    Public Function GetLoginTableWhere(ByVal sql As String) As Schema.LoginTable
        Return m_LoginDAO.GetLoginTableWhere(sql)
    End Function


    ' Responsible for inserting a record in the database
    Public Function InsertLogin(ByVal biz As Common.Business.Login) As Integer
        Dim results As Integer
        results = m_LoginDAO.Insert(biz)
        Return results
    End Function

    ' Responsible for updating a record in the database
    Public Sub UpdateLogin(ByVal biz As Common.Business.Login)
        m_LoginDAO.Update(biz)
    End Sub

    ' Responsible for deleting a record from the database
    Public Sub DeleteLogin(ByVal ID As Integer)
        m_LoginDAO.Delete(ID)
    End Sub


    ' Reponsible for returning all Login from the database.
    Public Function GetAllLogins() As List(Of Common.Business.Login)
        Dim retVal As List(Of Common.Business.Login)
        retVal = m_LoginDAO.GetAllLogins()
        Return retVal
    End Function

    ' Comment: Retrieves a collection of Logins based on a foreign key.
    Public Function GetLoginsByUserID(ByVal UserID As Integer) As List(Of Common.Business.Login)
        Dim sql As String
        ' For UserID 9 this builds "[UserID]=9"; only an integer is appended after the bracketed
        ' column name.
        sql = "[UserID]=" + UserID.ToString

        Return m_LoginDAO.GetLoginsWhere(sql)
    End Function

End Class
End Namespace
