Namespace Database
''' <summary>
''' Serializable wrapper that sends every call to one CodeDAO created with the facade; it adds no
''' checks of its own.
''' </summary>
<Serializable()> Public Class CodeFacade

    Private m_CodeDAO As Access.CodeDAO = New Access.CodeDAO()
    Private m_Count As Integer = 0

    'Returns the count of records in the database.
    Public ReadOnly Property Count() As Integer
        Get
            ' Each read of Count runs a fresh count through the DAO, so two reads cost two
            ' queries; m_Count only keeps the last value.
            m_Count = m_CodeDAO.Count()
            Return m_Count
        End Get
    End Property


    Public Sub New()
        ' Field initializers have already run by this point, so m_CodeDAO exists.
        InitializeClass()
    End Sub

    Private Sub InitializeClass()
        ' Perform additional tasks specific to this Facade
    End Sub

    ' Responsible for creating a new Code object and populating it with a single record from the database
    Public Function GetCode(ByVal CodeID As Integer) As Common.Business.Code
        Dim retVal As Common.Business.Code
        retVal = m_CodeDAO.GetByPrimaryKey(CodeID)
        Return retVal
    End Function

    ' Returns a collection of business objects populated from the database based on the where parameter.
    Public Function GetCodeListWhere(ByVal sql As String) As List(Of Common.Business.Code)
        ' The condition reaches the DAO unchanged, so the caller must supply valid SQL for it.
        Return m_CodeDAO.GetCodesWhere(sql)
    End Function

    'Returns a DataTable containing all codes that meet the criteria specified by the sql
    Public Function GetCodeTableWhere(ByVal sql As String) As Schema.CodeTable
        Return m_CodeDAO.GetCodeTableWhere(sql)
    End Function


    ' Responsible for inserting a record in the database
    Public Function InsertCode(ByVal biz As Common.Business.Code) As Integer
        Dim results As Integer
        ' The DAO's integer result is returned as is.
        results = m_CodeDAO.Insert(biz)
        Return results
    End Function

    ' Responsible for updating a record in the database
    Public Sub UpdateCode(ByVal biz As Common.Business.Code)
        m_CodeDAO.Update(biz)
    End Sub

    ' Responsible for deleting a record from the database
    Public Sub DeleteCode(ByVal ID As Integer)
        m_CodeDAO.Delete(ID)
    End Sub


    ' Reponsible for returning all Code from the database.
    Public Function GetAllCodes() As List(Of Common.Business.Code)
        Dim retVal As List(Of Common.Business.Code)
        retVal = m_CodeDAO.GetAllCodes()
        Return retVal
    End Function


End Class
End Namespace
