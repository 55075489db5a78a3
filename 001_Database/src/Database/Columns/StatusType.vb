' Shared read-only names for the StatusTypeID and Name columns, bracketed for SQL text and bare
' for DataTable lookups. Status keeps its own copy of the StatusTypeID strings.
Namespace Database.Columns
Public Class StatusType
Private Shared m_StatusTypeIDColumn As String = "[StatusTypeID]"
Public Shared ReadOnly Property StatusTypeIDColumn() As String
Get
Return m_StatusTypeIDColumn
End Get
End Property
Private Shared m_StatusTypeID As String = "StatusTypeID"
Public Shared ReadOnly Property StatusTypeID() As String
Get
Return m_StatusTypeID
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
