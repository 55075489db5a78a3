Namespace Database
''' <summary>
''' Serializable wrapper that sends every call to one GrantDAO created with the facade; it adds no
''' checks of its own.
''' </summary>
<Serializable()> Public Class GrantFacade

    Private m_GrantDAO As Access.GrantDAO = New Access.GrantDAO()
    Private m_Count As Integer = 0

    'Returns the count of records in the database.
    Public ReadOnly Property Count() As Integer
        Get
            ' Each read of Count runs a fresh count through the DAO, so two reads cost two
            ' queries; m_Count only keeps the last value.
            m_Count = m_GrantDAO.Count()
            Return m_Count
        End Get
    End Property


    Public Sub New()
        ' Field initializers have already run by this point, so m_GrantDAO exists.
        InitializeClass()
    End Sub

    Private Sub InitializeClass()
        ' Perform additional tasks specific to this Facade
    End Sub

    ' Responsible for creating a new Grant object and populating it with a single record from the database
    Public Function GetGrant(ByVal GrantID As Integer) As Common.Business.Grant
        Dim retVal As Common.Business.Grant
        retVal = m_GrantDAO.GetByPrimaryKey(GrantID)
        Return retVal
    End Function

    ' Returns a collection of business objects populated from the database based on the where parameter.
    Public Function GetGrantListWhere(ByVal sql As String) As List(Of Common.Business.Grant)
        ' The condition reaches the DAO unchanged, so the caller must supply valid SQL for it.
        Return m_GrantDAO.GetGrantsWhere(sql)
    End Function

    'Returns a DataTable containing all grants that meet the criteria specified by the sql
    Public Function GetGrantTableWhere(ByVal sql As String) As Schema.GrantTable
        Return m_GrantDAO.GetGrantTableWhere(sql)
    End Function


    ' Responsible for inserting a record in the database
    Public Function InsertGrant(ByVal biz As Common.Business.Grant) As Integer
        Dim results As Integer
        results = m_GrantDAO.Insert(biz)
        Return results
    End Function

    ' Responsible for updating a record in the database
    Public Sub UpdateGrant(ByVal biz As Common.Business.Grant)
        m_GrantDAO.Update(biz)
    End Sub

    ' Responsible for deleting a record from the database
    Public Sub DeleteGrant(ByVal ID As Integer)
        m_GrantDAO.Delete(ID)
    End Sub


    ' Reponsible for returning all Grant from the database.
    Public Function GetAllGrants() As List(Of Common.Business.Grant)
        Dim retVal As List(Of Common.Business.Grant)
        retVal = m_GrantDAO.GetAllGrants()
        Return retVal
    End Function

    ' Comment: Retrieves a collection of Grants based on a foreign key.
    Public Function GetGrantsByEmployeeID(ByVal EmployeeID As Integer) As List(Of Common.Business.Grant)
        Dim sql As String
        ' For EmployeeID 31 this builds "[EmployeeID]=31"; only an integer follows the bracketed
        ' column.
        sql = "[EmployeeID]=" + EmployeeID.ToString

        Return m_GrantDAO.GetGrantsWhere(sql)
    End Function

End Class
End Namespace
