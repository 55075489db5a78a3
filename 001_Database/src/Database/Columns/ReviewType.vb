' Shared read-only names for the ReviewTypeID and Name columns, bracketed for SQL text and bare
' for DataTable lookups. Review repeats the same ReviewTypeID strings in its own fields.
Namespace Database.Columns
Public Class ReviewType
Private Shared m_ReviewTypeIDColumn As String = "[ReviewTypeID]"
Public Shared ReadOnly Property ReviewTypeIDColumn() As String
Get
Return m_ReviewTypeIDColumn
End Get
End Property
Private Shared m_ReviewTypeID As String = "ReviewTypeID"
Public Shared ReadOnly Property ReviewTypeID() As String
Get
Return m_ReviewTypeID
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
