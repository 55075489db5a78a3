' Shared read-only names for the Score columns. Each is bracketed for SQL text, where square
' brackets quote an identifier, and bare for reading DataTable or DataRow columns by name.
Namespace Database.Columns
Public Class Score
Private Shared m_ScoreIDColumn As String = "[ScoreID]"
Public Shared ReadOnly Property ScoreIDColumn() As String
Get
Return m_ScoreIDColumn
End Get
End Property
Private Shared m_ScoreID As String = "ScoreID"
Public Shared ReadOnly Property ScoreID() As String
Get
Return m_ScoreID
End Get
End Property
Private Shared m_CategoryIDColumn As String = "[CategoryID]"
Public Shared ReadOnly Property CategoryIDColumn() As String
Get
Return m_CategoryIDColumn
End Get
End Property
Private Shared m_CategoryID As String = "CategoryID"
Public Shared ReadOnly Property CategoryID() As String
Get
Return m_CategoryID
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
''' ReviewID is also the ID pair of the Review class, so renaming that column touches both files.
''' </summary>
Private Shared m_ReviewIDColumn As String = "[ReviewID]"
Public Shared ReadOnly Property ReviewIDColumn() As String
Get
Return m_ReviewIDColumn
End Get
End Property
Private Shared m_ReviewID As String = "ReviewID"
Public Shared ReadOnly Property ReviewID() As String
Get
Return m_ReviewID
End Get
End Property
''' <summary>
''' Value recurs in Target and Wage. The Value property here is only a column name, not a stored
''' value.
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
''' Every member is Shared, so an instance holds no state.
''' </summary>
Public Sub New()
End Sub
End Class
End Namespace
