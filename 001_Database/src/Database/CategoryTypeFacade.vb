Namespace Database
''' <summary>
''' Serializable wrapper that sends every call to one CategoryTypeDAO created with the facade; it adds no
''' checks of its own.
''' </summary>
<Serializable()> Public Class CategoryTypeFacade

    ''' <summary>
    ''' Every read and write on this facade goes through this single DAO instance.
    ''' </summary>
    Private m_CategoryTypeDAO As Access.CategoryTypeDAO = New Access.CategoryTypeDAO()

    Public Sub New()
        ' Field initializers have already run by this point, so m_CategoryTypeDAO exists.
        InitializeClass()
    End Sub

    Private Sub InitializeClass()
        ' Perform additional tasks specific to this Facade
    End Sub

    ' Returns a collection of business objects populated from the database based on the where parameter.
    Public Function GetCategoryTypeListWhere(ByVal sql As String) As List(Of Common.Business.CategoryType)
        ' The condition reaches the DAO unchanged, so the caller must supply valid SQL for it.
        Return m_CategoryTypeDAO.GetCategoryTypesWhere(sql)
    End Function

    'Returns a DataTable containing all category types that meet the criteria specified by the sql
    Public Function GetCategoryTypeTableWhere(ByVal sql As String) As Schema.CategoryTypeTable
        Return m_CategoryTypeDAO.GetCategoryTypeTableWhere(sql)
    End Function


    ' Responsible for inserting a record in the database
    Public Function InsertCategoryType(ByVal biz As Common.Business.CategoryType) As Integer
        Dim results As Integer
        results = m_CategoryTypeDAO.Insert(biz)
        Return results
    End Function

    ' Responsible for updating a record in the database
    Public Sub UpdateCategoryType(ByVal biz As Common.Business.CategoryType)
        m_CategoryTypeDAO.Update(biz)
    End Sub

    ' Responsible for deleting a record from the database
    Public Sub DeleteCategoryType(ByVal ID As Integer)
        m_CategoryTypeDAO.Delete(ID)
    End Sub


    ' Reponsible for returning all CategoryType from the database.
    Public Function GetAllCategoryTypes() As List(Of Common.Business.CategoryType)
        Dim retVal As List(Of Common.Business.CategoryType)
        retVal = m_CategoryTypeDAO.GetAllCategoryTypes()
        Return retVal
    End Function


End Class
End Namespace
