' Shared read-only names for the WeekID, EndDate, Name and StartDate columns. They are bracketed
' for SQL text, where square brackets quote an identifier, and bare for DataTable lookups by name.
Namespace Database.Columns
Public Class Week
Private Shared m_WeekIDColumn As String = "[WeekID]"
Public Shared ReadOnly Property WeekIDColumn() As String
Get
Return m_WeekIDColumn
End Get
End Property
Private Shared m_WeekID As String = "WeekID"
Public Shared ReadOnly Property WeekID() As String
Get
Return m_WeekID
End Get
End Property
Private Shared m_EndDateColumn As String = "[EndDate]"
Public Shared ReadOnly Property EndDateColumn() As String
Get
Return m_EndDateColumn
End Get
End Property
Private Shared m_EndDate As String = "EndDate"
Public Shared ReadOnly Property EndDate() As String
Get
Return m_EndDate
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
''' StartDate follows Name rather than preceding EndDate because the pairs after WeekID are ordered
''' alphabetically.
''' </summary>
Private Shared m_StartDateColumn As String = "[StartDate]"
Public Shared ReadOnly Property StartDateColumn() As String
Get
Return m_StartDateColumn
End Get
End Property
Private Shared m_StartDate As String = "StartDate"
Public Shared ReadOnly Property StartDate() As String
Get
Return m_StartDate
End Get
End Property
''' <summary>
''' Every member is Shared, so instances hold no state.
''' </summary>
Public Sub New()
End Sub
End Class
End Namespace
