' Shared read-only names for the Status columns. Each is bracketed for SQL text, where square
' brackets quote an identifier, and bare for DataTable or DataRow lookups by column name.
Namespace Database.Columns
Public Class Status
Private Shared m_StatusIDColumn As String = "[StatusID]"
Public Shared ReadOnly Property StatusIDColumn() As String
Get
Return m_StatusIDColumn
End Get
End Property
Private Shared m_StatusID As String = "StatusID"
Public Shared ReadOnly Property StatusID() As String
Get
Return m_StatusID
End Get
End Property
''' <summary>
''' Blue, Green and Red are three distinct columns, listed alphabetically after the ID pair like the
''' rest.
''' </summary>
Private Shared m_BlueColumn As String = "[Blue]"
Public Shared ReadOnly Property BlueColumn() As String
Get
Return m_BlueColumn
End Get
End Property
Private Shared m_Blue As String = "Blue"
Public Shared ReadOnly Property Blue() As String
Get
Return m_Blue
End Get
End Property
Private Shared m_GreenColumn As String = "[Green]"
Public Shared ReadOnly Property GreenColumn() As String
Get
Return m_GreenColumn
End Get
End Property
Private Shared m_Green As String = "Green"
Public Shared ReadOnly Property Green() As String
Get
Return m_Green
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
Private Shared m_RedColumn As String = "[Red]"
Public Shared ReadOnly Property RedColumn() As String
Get
Return m_RedColumn
End Get
End Property
Private Shared m_Red As String = "Red"
Public Shared ReadOnly Property Red() As String
Get
Return m_Red
End Get
End Property
''' <summary>
''' StatusTypeID is also the ID pair of StatusType, so both copies must change together if the
''' column is renamed.
''' </summary>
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
''' <summary>
''' All members are Shared, so creating an instance gives nothing the class name alone does not.
''' </summary>
Public Sub New()
End Sub
End Class
End Namespace
