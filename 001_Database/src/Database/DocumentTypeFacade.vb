Namespace Database
''' <summary>
''' Serializable wrapper that sends every call to one DocumentTypeDAO created with the facade; it
''' adds no checks of its own.
''' </summary>
<Serializable()> Public Class DocumentTypeFacade

    Private m_DocumentTypeDAO As Access.DocumentTypeDAO = New Access.DocumentTypeDAO()
    Private m_Count As Integer = 0

    'Returns the count of records in the database.
    Public ReadOnly Property Count() As Integer
        Get
            ' Each read of Count runs a fresh count through the DAO, so two reads cost two
            ' queries; m_Count only keeps the last value.
            m_Count = m_DocumentTypeDAO.Count()
            Return m_Count
        End Get
    End Property


    Public Sub New()
        ' Field initializers have already run by this point, so m_DocumentTypeDAO exists.
        InitializeClass()
    End Sub

    Private Sub InitializeClass()
        ' Perform additional tasks specific to this Facade
    End Sub

    ' Responsible for creating a new DocumentType object and populating it with a single record from the database
    Public Function GetDocumentType(ByVal DocumentTypeID As Integer) As Common.Business.DocumentType
        Dim retVal As Common.Business.DocumentType
        retVal = m_DocumentTypeDAO.GetByPrimaryKey(DocumentTypeID)
        Return retVal
    End Function

    ' Returns a collection of business objects populated from the database based on the where parameter.
    Public Function GetDocumentTypeListWhere(ByVal sql As String) As List(Of Common.Business.DocumentType)
        ' The condition reaches the DAO unchanged, so the caller must supply valid SQL for it.
        Return m_DocumentTypeDAO.GetDocumentTypesWhere(sql)
    End Function

    'Returns a DataTable containing all document_types that meet the criteria specified by the sql
    Public Function GetDocumentTypeTableWhere(ByVal sql As String) As Schema.DocumentTypeTable
        Return m_DocumentTypeDAO.GetDocumentTypeTableWhere(sql)
    End Function


    ' Responsible for inserting a record in the database
    Public Function InsertDocumentType(ByVal biz As Common.Business.DocumentType) As Integer
        Dim results As Integer
        ' The DAO's integer result is returned as is.
        results = m_DocumentTypeDAO.Insert(biz)
        Return results
    End Function

    ' Responsible for updating a record in the database
    Public Sub UpdateDocumentType(ByVal biz As Common.Business.DocumentType)
        m_DocumentTypeDAO.Update(biz)
    End Sub

    ' Responsible for deleting a record from the database
    Public Sub DeleteDocumentType(ByVal ID As Integer)
        m_DocumentTypeDAO.Delete(ID)
    End Sub


    ' Reponsible for returning all DocumentType from the database.
    Public Function GetAllDocumentTypes() As List(Of Common.Business.DocumentType)
        Dim retVal As List(Of Common.Business.DocumentType)
        retVal = m_DocumentTypeDAO.GetAllDocumentTypes()
        Return retVal
    End Function


End Class
End Namespace
