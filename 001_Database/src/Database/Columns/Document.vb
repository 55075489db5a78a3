' Supplies the eleven column names used for documents as fixed strings, each offered twice: a
' bracketed Column form and a bare form. Private shared fields hold the text and paired shared
' read-only properties return it, so the class carries no instance state and needs no setup before
' use. Several of these names repeat, character for character, in the other column classes.
Namespace Database.Columns '===================================================================== DOCUMENT 
    Public Class Document

#Region " Class Member Declarations "
        ''' <summary>
        ''' Every pair holds the same rule: the Column field is the bare field wrapped in square
        ''' brackets. DocumentIDColumn returns "[DocumentID]" while DocumentID returns "DocumentID",
        ''' so callers pick the spelling they need instead of adding or stripping brackets
        ''' themselves.
        ''' </summary>
        Private Shared m_DocumentIDColumn As String = "[DocumentID]"
        Private Shared m_DocumentID As String = "DocumentID"

        Private Shared m_CommentsColumn As String = "[Comments]"
        Private Shared m_Comments As String = "Comments"

        ''' <summary>
        ''' Grant and Login declare the same DateStamp pair, so a change to this spelling here
        ''' leaves those classes unchanged.
        ''' </summary>
        Private Shared m_DateStampColumn As String = "[DateStamp]"
        Private Shared m_DateStamp As String = "DateStamp"

        ''' <summary>
        ''' This text matches the key names in the DocumentType class exactly, so both classes
        ''' produce the same string for this column.
        ''' </summary>
        Private Shared m_DocumentTypeIDColumn As String = "[DocumentTypeID]"
        Private Shared m_DocumentTypeID As String = "DocumentTypeID"

        ''' <summary>
        ''' Grant declares an identical EmployeeID pair.
        ''' </summary>
        Private Shared m_EmployeeIDColumn As String = "[EmployeeID]"
        Private Shared m_EmployeeID As String = "EmployeeID"

        Private Shared m_ExpirationDateColumn As String = "[ExpirationDate]"
        Private Shared m_ExpirationDate As String = "ExpirationDate"

        Private Shared m_FileURLColumn As String = "[FileURL]"
        Private Shared m_FileURL As String = "FileURL"

        Private Shared m_IsValidColumn As String = "[IsValid]"
        Private Shared m_IsValid As String = "IsValid"

        Private Shared m_IsVoidColumn As String = "[IsVoid]"
        Private Shared m_IsVoid As String = "IsVoid"

        ''' <summary>
        ''' Name is the one column that appears in every class in this namespace, always with the
        ''' same two spellings.
        ''' </summary>
        Private Shared m_NameColumn As String = "[Name]"
        Private Shared m_Name As String = "Name"

        Private Shared m_NumberColumn As String = "[Number]"
        Private Shared m_Number As String = "Number"

#End Region

        ''' <summary>
        ''' Each property has only a getter, and nothing in the class assigns the fields after their
        ''' initializers, so every call returns the same string for the life of the program.
        ''' </summary>
        Public Shared ReadOnly Property DocumentIDColumn() As String
            Get
                Return m_DocumentIDColumn
            End Get
        End Property
        Public Shared ReadOnly Property DocumentID() As String
            Get
                Return m_DocumentID
            End Get
        End Property

        Public Shared ReadOnly Property CommentsColumn() As String
            Get
                Return m_CommentsColumn
            End Get
        End Property
        Public Shared ReadOnly Property Comments() As String
            Get
                Return m_Comments
            End Get
        End Property

        Public Shared ReadOnly Property DateStampColumn() As String
            Get
                Return m_DateStampColumn
            End Get
        End Property
        Public Shared ReadOnly Property DateStamp() As String
            Get
                Return m_DateStamp
            End Get
        End Property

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

        Public Shared ReadOnly Property EmployeeIDColumn() As String
            Get
                Return m_EmployeeIDColumn
            End Get
        End Property
        Public Shared ReadOnly Property EmployeeID() As String
            Get
                Return m_EmployeeID
            End Get
        End Property

        Public Shared ReadOnly Property ExpirationDateColumn() As String
            Get
                Return m_ExpirationDateColumn
            End Get
        End Property
        Public Shared ReadOnly Property ExpirationDate() As String
            Get
                Return m_ExpirationDate
            End Get
        End Property

        Public Shared ReadOnly Property FileURLColumn() As String
            Get
                Return m_FileURLColumn
            End Get
        End Property
        Public Shared ReadOnly Property FileURL() As String
            Get
                Return m_FileURL
            End Get
        End Property

        Public Shared ReadOnly Property IsValidColumn() As String
            Get
                Return m_IsValidColumn
            End Get
        End Property
        Public Shared ReadOnly Property IsValid() As String
            Get
                Return m_IsValid
            End Get
        End Property

        Public Shared ReadOnly Property IsVoidColumn() As String
            Get
                Return m_IsVoidColumn
            End Get
        End Property
        Public Shared ReadOnly Property IsVoid() As String
            Get
                Return m_IsVoid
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

        ''' <summary>
        ''' Number also appears in Grant with the same two spellings.
        ''' </summary>
        Public Shared ReadOnly Property NumberColumn() As String
            Get
                Return m_NumberColumn
            End Get
        End Property
        ''' <summary>
        ''' The bare form is the last of the eleven pairs; adding a column means adding both fields
        ''' and both properties in the same pattern.
        ''' </summary>
        Public Shared ReadOnly Property Number() As String
            Get
                Return m_Number
            End Get
        End Property

    End Class
End Namespace
