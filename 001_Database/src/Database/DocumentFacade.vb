Namespace Database
''' <summary>
''' Serializable wrapper around one DocumentDAO created with the facade; the By methods only build a
''' where condition for it.
''' </summary>
<Serializable()> Public Class DocumentFacade

    Private m_DocumentDAO As Access.DocumentDAO = New Access.DocumentDAO()
    Private m_Count As Integer = 0

    'Returns the count of records in the database.
    Public ReadOnly Property Count() As Integer
        Get
            ' Each read of Count runs a fresh count through the DAO, so two reads cost two
            ' queries; m_Count only keeps the last value.
            m_Count = m_DocumentDAO.Count()
            Return m_Count
        End Get
    End Property


    Public Sub New()
        ' Field initializers have already run by this point, so m_DocumentDAO exists.
        InitializeClass()
    End Sub

    Private Sub InitializeClass()
        ' Perform additional tasks specific to this Facade
    End Sub

    ' Responsible for creating a new Document object and populating it with a single record from the database
    Public Function GetDocument(ByVal DocumentID As Integer) As Common.Business.Document
        Dim retVal As Common.Business.Document
        retVal = m_DocumentDAO.GetByPrimaryKey(DocumentID)
        Return retVal
    End Function

    ' Returns a collection of business objects populated from the database based on the where parameter.
    Public Function GetDocumentListWhere(ByVal sql As String) As List(Of Common.Business.Document)
        ' The condition reaches the DAO unchanged, so the caller must supply valid SQL for it.
        Return m_DocumentDAO.GetDocumentsWhere(sql)
    End Function

    'Returns a DataTable containing all documents that meet the criteria specified by the sql
    Public Function GetDocumentTableWhere(ByVal sql As String) As Schema.DocumentTable
        Return m_DocumentDAO.GetDocumentTableWhere(sql)
    End Function


    ' Responsible for inserting a record in the database
    Public Function InsertDocument(ByVal biz As Common.Business.Document) As Integer
        Dim results As Integer
        results = m_DocumentDAO.Insert(biz)
        Return results
    End Function

    ' Responsible for updating a record in the database
    Public Sub UpdateDocument(ByVal biz As Common.Business.Document)
        m_DocumentDAO.Update(biz)
    End Sub

    ' Responsible for deleting a record from the database
    Public Sub DeleteDocument(ByVal ID As Integer)
        m_DocumentDAO.Delete(ID)
    End Sub


    ' Reponsible for returning all Document from the database.
    Public Function GetAllDocuments() As List(Of Common.Business.Document)
        Dim retVal As List(Of Common.Business.Document)
        retVal = m_DocumentDAO.GetAllDocuments()
        Return retVal
    End Function

    ' Comment: Retrieves a collection of Documents based on a foreign key.
    Public Function GetDocumentsByDocumentTypeID(ByVal DocumentTypeID As Integer) As List(Of Common.Business.Document)
        Dim sql As String
        ' For DocumentTypeID 5 this builds "[DocumentTypeID]=5"; only an integer is appended.
        sql = "[DocumentTypeID]=" + DocumentTypeID.ToString

        Return m_DocumentDAO.GetDocumentsWhere(sql)
    End Function

    ' Comment: Retrieves a collection of Documents based on a foreign key.
    Public Function GetDocumentsByEmployeeID(ByVal EmployeeID As Integer) As List(Of Common.Business.Document)
        Dim sql As String
        ' For EmployeeID 31 this gives "[EmployeeID]=31".
        sql = "[EmployeeID]=" + EmployeeID.ToString

        Return m_DocumentDAO.GetDocumentsWhere(sql)
    End Function

End Class
End Namespace
