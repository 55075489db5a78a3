' Shared read-only names for the PlanID and Name columns. The bracketed form goes into SQL text,
' where brackets quote identifiers, and the bare form matches DataTable column names.
Namespace Database.Columns
Public Class Plan
Private Shared m_PlanIDColumn As String = "[PlanID]"
Public Shared ReadOnly Property PlanIDColumn() As String
Get
Return m_PlanIDColumn
End Get
End Property
Private Shared m_PlanID As String = "PlanID"
Public Shared ReadOnly Property PlanID() As String
Get
Return m_PlanID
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
