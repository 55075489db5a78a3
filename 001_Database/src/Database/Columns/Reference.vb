' Shared read-only names for the ReferenceID, Name and Notes columns. They are bracketed for SQL
' text, where square brackets quote an identifier, and bare for DataTable lookups by column name.
Namespace Database.Columns
Public Class Reference
Private Shared m_ReferenceIDColumn As String = "[ReferenceID]"
Public Shared ReadOnly Property ReferenceIDColumn() As String
Get
Return m_ReferenceIDColumn
End Get
End Property
Private Shared m_ReferenceID As String = "ReferenceID"
Public Shared ReadOnly Property ReferenceID() As String
Get
Return m_ReferenceID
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
Private Shared m_NotesColumn As String = "[Notes]"
Public Shared ReadOnly Property NotesColumn() As String
Get
Return m_NotesColumn
End Get
End Property
Private Shared m_Notes As String = "Notes"
Public Shared ReadOnly Property Notes() As String
Get
Return m_Notes
End Get
End Property
''' <summary>
''' All members are Shared, so this public constructor creates an instance that holds no state of
''' its own.
''' </summary>
Public Sub New()
End Sub
End Class
End Namespace
