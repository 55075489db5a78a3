' Shared read-only names for the User columns. Each is bracketed for SQL text, where square
' brackets quote an identifier, and bare for DataTable or DataRow lookups by column name.
Namespace Database.Columns
Public Class User
Private Shared m_UserIDColumn As String = "[UserID]"
Public Shared ReadOnly Property UserIDColumn() As String
Get
Return m_UserIDColumn
End Get
End Property
Private Shared m_UserID As String = "UserID"
Public Shared ReadOnly Property UserID() As String
Get
Return m_UserID
End Get
End Property
''' <summary>
''' DateStamp also appears in Position, Review, Score, Succession and Target as separate fields.
''' </summary>
Private Shared m_DateStampColumn As String = "[DateStamp]"
Public Shared ReadOnly Property DateStampColumn() As String
Get
Return m_DateStampColumn
End Get
End Property
Private Shared m_DateStamp As String = "DateStamp"
Public Shared ReadOnly Property DateStamp() As String
Get
Return m_DateStamp
End Get
End Property
Private Shared m_IsDisabledColumn As String = "[IsDisabled]"
Public Shared ReadOnly Property IsDisabledColumn() As String
Get
Return m_IsDisabledColumn
End Get
End Property
Private Shared m_IsDisabled As String = "IsDisabled"
Public Shared ReadOnly Property IsDisabled() As String
Get
Return m_IsDisabled
End Get
End Property
Private Shared m_NameColumn As String = "[Name]"
Public Shared ReadOnly Property NameColumn() As String
Get
Return m_NameColumn
End Get
End Property
Private Shared m_Name As String = "Name"
Public Shared ReadOnly Property Name() As String
Get
Return m_Name
End Get
End Property
''' <summary>
''' PermissionID is named only in this class, so changing it touches no other Columns file.
''' </summary>
Private Shared m_PermissionIDColumn As String = "[PermissionID]"
Public Shared ReadOnly Property PermissionIDColumn() As String
Get
Return m_PermissionIDColumn
End Get
End Property
Private Shared m_PermissionID As String = "PermissionID"
Public Shared ReadOnly Property PermissionID() As String
Get
Return m_PermissionID
End Get
End Property
''' <summary>
''' Both RoleID copies, here and in Role, must change together if the column is renamed.
''' </summary>
Private Shared m_RoleIDColumn As String = "[RoleID]"
Public Shared ReadOnly Property RoleIDColumn() As String
Get
Return m_RoleIDColumn
End Get
End Property
Private Shared m_RoleID As String = "RoleID"
Public Shared ReadOnly Property RoleID() As String
Get
Return m_RoleID
End Get
End Property
''' <summary>
''' Every member is Shared, so an instance adds no state.
''' </summary>
Public Sub New()
End Sub
End Class
End Namespace
