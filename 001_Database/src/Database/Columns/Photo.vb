' Names the PhotoID, EmployeeID and FileURL columns as shared read-only strings in two forms. The
' bracketed form is for building SQL text, where square brackets quote an identifier. The bare
' form is for looking a column up by name in a filled DataTable or DataRow.
Namespace Database.Columns
Public Class Photo
Private Shared m_PhotoIDColumn As String = "[PhotoID]"
Public Shared ReadOnly Property PhotoIDColumn() As String
Get
Return m_PhotoIDColumn
End Get
End Property
Private Shared m_PhotoID As String = "PhotoID"
Public Shared ReadOnly Property PhotoID() As String
Get
Return m_PhotoID
End Get
End Property
Private Shared m_EmployeeIDColumn As String = "[EmployeeID]"
Public Shared ReadOnly Property EmployeeIDColumn() As String
Get
Return m_EmployeeIDColumn
End Get
End Property
Private Shared m_EmployeeID As String = "EmployeeID"
Public Shared ReadOnly Property EmployeeID() As String
Get
Return m_EmployeeID
End Get
End Property
Private Shared m_FileURLColumn As String = "[FileURL]"
Public Shared ReadOnly Property FileURLColumn() As String
Get
Return m_FileURLColumn
End Get
End Property
Private Shared m_FileURL As String = "FileURL"
Public Shared ReadOnly Property FileURL() As String
Get
Return m_FileURL
End Get
End Property
Public Sub New()
End Sub
End Class
End Namespace
