' Shared read-only names for the WeekDayID and Name columns. They are bracketed for SQL text,
' where square brackets quote an identifier, and bare for DataTable column lookups.
Namespace Database.Columns
Public Class WeekDay
Private Shared m_WeekDayIDColumn As String = "[WeekDayID]"
Public Shared ReadOnly Property WeekDayIDColumn() As String
Get
Return m_WeekDayIDColumn
End Get
End Property
Private Shared m_WeekDayID As String = "WeekDayID"
Public Shared ReadOnly Property WeekDayID() As String
Get
Return m_WeekDayID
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
