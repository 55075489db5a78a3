' Shared read-only names for the RoleID and Name columns, bracketed for SQL text and bare for
' DataTable lookups. User defines the same RoleID strings separately.
Namespace Database.Columns
Public Class Role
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
Public Sub New()
End Sub
End Class
End Namespace
