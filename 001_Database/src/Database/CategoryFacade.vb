Namespace Database
''' <summary>
''' Serializable wrapper that sends every call to one CategoryDAO created with the facade; it adds no
''' checks of its own.
''' </summary>
<Serializable()> Public Class CategoryFacade

    ''' <summary>
    ''' Every read and write on this facade goes through this single DAO instance.
    ''' </summary>
    Private m_CategoryDAO As Access.CategoryDAO = New Access.CategoryDAO()

    Public Sub New()
        ' Field initializers have already run by this point, so m_CategoryDAO exists.
        InitializeClass()
    End Sub

    Private Sub InitializeClass()
        ' Perform additional tasks specific to this Facade
    End Sub

    ' Returns a collection of business objects populated from the database based on the where parameter.
    Public Function GetCategoryListWhere(ByVal sql As String) As List(Of Common.Business.Category)
        ' The condition reaches the DAO unchanged, so the caller must supply valid SQL for it.
        Return m_CategoryDAO.GetCategoriesWhere(sql)
    End Function

    'Returns a DataTable containing all categories that meet the criteria specified by the sql
    Public Function GetCategoryTableWhere(ByVal sql As String) As Schema.CategoryTable
        Return m_CategoryDAO.GetCategoryTableWhere(sql)
    End Function


    ' Responsible for inserting a record in the database
    Public Function InsertCategory(ByVal biz As Common.Business.Category) As Integer
        Dim results As Integer
        results = m_CategoryDAO.Insert(biz)
        Return results
    End Function

    ' Responsible for updating a record in the database
    Public Sub UpdateCategory(ByVal biz As Common.Business.Category)
        m_CategoryDAO.Update(biz)
    End Sub

    ' Responsible for deleting a record from the database
    Public Sub DeleteCategory(ByVal ID As Integer)
        m_CategoryDAO.Delete(ID)
    End Sub


    ' Reponsible for returning all Category from the database.
    Public Function GetAllCategories() As List(Of Common.Business.Category)
        Dim retVal As List(Of Common.Business.Category)
        retVal = m_CategoryDAO.GetAllCategories()
        Return retVal
    End Function


End Class
End Namespace
