' Supplies the seven column names used for permissions as fixed strings, each in a bracketed
' Column form and a bare form. Private shared fields hold the text and paired shared read-only
' properties return it, so callers need no instance and always get the same values.
Namespace Database.Columns '=============================================================== PERMISSION 
    Public Class Permission

#Region " Class Member Declarations "
        ''' <summary>
        ''' Each pair keeps the rule that the Column field is the bare field wrapped in square
        ''' brackets, for example "[PermissionID]" beside "PermissionID"; a rename must change both
        ''' fields.
        ''' </summary>
        Private Shared m_PermissionIDColumn As String = "[PermissionID]"
        Private Shared m_PermissionID As String = "PermissionID"

        ''' <summary>
        ''' AllowCreate, AllowDelete, AllowReports, AllowRetrieve and AllowUpdate are five separate
        ''' columns, each with its own pair of fields and properties.
        ''' </summary>
        Private Shared m_AllowCreateColumn As String = "[AllowCreate]"
        Private Shared m_AllowCreate As String = "AllowCreate"

        Private Shared m_AllowDeleteColumn As String = "[AllowDelete]"
        Private Shared m_AllowDelete As String = "AllowDelete"

        Private Shared m_AllowReportsColumn As String = "[AllowReports]"
        Private Shared m_AllowReports As String = "AllowReports"

        Private Shared m_AllowRetrieveColumn As String = "[AllowRetrieve]"
        Private Shared m_AllowRetrieve As String = "AllowRetrieve"

        Private Shared m_AllowUpdateColumn As String = "[AllowUpdate]"
        Private Shared m_AllowUpdate As String = "AllowUpdate"

        ''' <summary>
        ''' Name occurs in every class in this namespace with these same two spellings.
        ''' </summary>
        Private Shared m_NameColumn As String = "[Name]"
        Private Shared m_Name As String = "Name"

#End Region

        ''' <summary>
        ''' Each property has only a getter, and nothing in the class reassigns its fields, so reads
        ''' return the initializer text.
        ''' </summary>
        Public Shared ReadOnly Property PermissionIDColumn() As String
            Get
                Return m_PermissionIDColumn
            End Get
        End Property
        Public Shared ReadOnly Property PermissionID() As String
            Get
                Return m_PermissionID
            End Get
        End Property

        Public Shared ReadOnly Property AllowCreateColumn() As String
            Get
                Return m_AllowCreateColumn
            End Get
        End Property
        Public Shared ReadOnly Property AllowCreate() As String
            Get
                Return m_AllowCreate
            End Get
        End Property

        Public Shared ReadOnly Property AllowDeleteColumn() As String
            Get
                Return m_AllowDeleteColumn
            End Get
        End Property
        Public Shared ReadOnly Property AllowDelete() As String
            Get
                Return m_AllowDelete
            End Get
        End Property

        Public Shared ReadOnly Property AllowReportsColumn() As String
            Get
                Return m_AllowReportsColumn
            End Get
        End Property
        Public Shared ReadOnly Property AllowReports() As String
            Get
                Return m_AllowReports
            End Get
        End Property

        Public Shared ReadOnly Property AllowRetrieveColumn() As String
            Get
                Return m_AllowRetrieveColumn
            End Get
        End Property
        Public Shared ReadOnly Property AllowRetrieve() As String
            Get
                Return m_AllowRetrieve
            End Get
        End Property

        Public Shared ReadOnly Property AllowUpdateColumn() As String
            Get
                Return m_AllowUpdateColumn
            End Get
        End Property
        Public Shared ReadOnly Property AllowUpdate() As String
            Get
                Return m_AllowUpdate
            End Get
        End Property

        Public Shared ReadOnly Property NameColumn() As String
            Get
                Return m_NameColumn
            End Get
        End Property
        ''' <summary>
        ''' Name is the last of the seven pairs; new columns follow the same two-field, two-property
        ''' pattern.
        ''' </summary>
        Public Shared ReadOnly Property Name() As String
            Get
                Return m_Name
            End Get
        End Property

    End Class
End Namespace
