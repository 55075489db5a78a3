' Shared read-only names for the Target columns. They are bracketed for SQL text, where square
' brackets quote an identifier, and bare for reading DataTable or DataRow columns by name.
Namespace Database.Columns
Public Class Target
Private Shared m_TargetIDColumn As String = "[TargetID]"
Public Shared ReadOnly Property TargetIDColumn() As String
Get
Return m_TargetIDColumn
End Get
End Property
Private Shared m_TargetID As String = "TargetID"
Public Shared ReadOnly Property TargetID() As String
Get
Return m_TargetID
End Get
End Property
Private Shared m_DateStampColumn As String = "[DateStamp]"
Public Shared ReadOnly Property DateStampColumn() As String
Get
Return m_DateStampColumn
End Get
End Property
Private Shared m_DateStamp As String = "DateStamp"
Public Shared ReadOnly Property DateStamp() As String
Get
Return m_DateStamp
End Get
End Property
''' <summary>
''' EmployeeID is repeated as independent fields in Photo, Review, Succession and Wage.
''' </summary>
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
''' <summary>
''' Columns after the ID pair are kept in alphabetical order, as in every Columns class.
''' </summary>
Private Shared m_IsEligibleColumn As String = "[IsEligible]"
Public Shared ReadOnly Property IsEligibleColumn() As String
Get
Return m_IsEligibleColumn
End Get
End Property
Private Shared m_IsEligible As String = "IsEligible"
Public Shared ReadOnly Property IsEligible() As String
Get
Return m_IsEligible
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
''' The Value property returns a column name, not data. Score and Wage define their own Value
''' strings.
''' </summary>
Private Shared m_ValueColumn As String = "[Value]"
Public Shared ReadOnly Property ValueColumn() As String
Get
Return m_ValueColumn
End Get
End Property
Private Shared m_Value As String = "Value"
Public Shared ReadOnly Property Value() As String
Get
Return m_Value
End Get
End Property
''' <summary>
''' Year is also a Jet SQL function name, so the bracketed form is what keeps it read as a column in
''' SQL text.
''' </summary>
Private Shared m_YearColumn As String = "[Year]"
Public Shared ReadOnly Property YearColumn() As String
Get
Return m_YearColumn
End Get
End Property
Private Shared m_Year As String = "Year"
Public Shared ReadOnly Property Year() As String
Get
Return m_Year
End Get
End Property
''' <summary>
''' All members are Shared, so instances carry nothing.
''' </summary>
Public Sub New()
End Sub
End Class
End Namespace
