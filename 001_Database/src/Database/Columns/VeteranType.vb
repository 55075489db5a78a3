' Shared read-only names for the VeteranTypeID and Name columns. The bracketed strings suit SQL
' text, where square brackets quote an identifier, and the bare ones match DataTable column names.
Namespace Database.Columns
Public Class VeteranType
Private Shared m_VeteranTypeIDColumn As String = "[VeteranTypeID]"
Public Shared ReadOnly Property VeteranTypeIDColumn() As String
Get
Return m_VeteranTypeIDColumn
End Get
End Property
Private Shared m_VeteranTypeID As String = "VeteranTypeID"
Public Shared ReadOnly Property VeteranTypeID() As String
Get
Return m_VeteranTypeID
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
