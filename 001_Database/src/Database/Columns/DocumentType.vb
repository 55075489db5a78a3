' Supplies the three column names used for document types as fixed strings, each in a bracketed
' Column form and a bare form. Private shared fields hold the text and matching shared read-only
' properties return it.
Namespace Database.Columns '============================================================ DOCUMENTTYPE 
    Public Class DocumentType

#Region " Class Member Declarations "
        ''' <summary>
        ''' This pair spells the key exactly as the Document class does, so either class yields
        ''' "DocumentTypeID" and "[DocumentTypeID]".
        ''' </summary>
        Private Shared m_DocumentTypeIDColumn As String = "[DocumentTypeID]"
        Private Shared m_DocumentTypeID As String = "DocumentTypeID"

        Private Shared m_DescriptionColumn As String = "[Description]"
        Private Shared m_Description As String = "Description"

        Private Shared m_NameColumn As String = "[Name]"
        Private Shared m_Name As String = "Name"

#End Region

        ''' <summary>
        ''' Each Column property returns its bare name wrapped in brackets; the two fields of a pair
        ''' must be changed together.
        ''' </summary>
        Public Shared ReadOnly Property DocumentTypeIDColumn() As String
            Get
                Return m_DocumentTypeIDColumn
            End Get
        End Property
        Public Shared ReadOnly Property DocumentTypeID() As String
            Get
                Return m_DocumentTypeID
            End Get
        End Property

        Public Shared ReadOnly Property DescriptionColumn() As String
            Get
                Return m_DescriptionColumn
            End Get
        End Property
        Public Shared ReadOnly Property Description() As String
            Get
                Return m_Description
            End Get
        End Property

        Public Shared ReadOnly Property NameColumn() As String
            Get
                Return m_NameColumn
            End Get
        End Property
        Public Shared ReadOnly Property Name() As String
            Get
                Return m_Name
            End Get
        End Property

    End Class
End Namespace
