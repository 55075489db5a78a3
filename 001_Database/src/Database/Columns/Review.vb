' Shared read-only names for the Review columns. Each has a bracketed form for SQL text, where
' square brackets quote an identifier, and a bare form for reading DataRow or DataTable columns by
' name.
Namespace Database.Columns
Public Class Review
''' <summary>
''' ReviewID is defined again in Score with the same strings, so the two copies must be kept in step
''' if the column is renamed.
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
Private Shared m_CommentsColumn As String = "[Comments]"
Public Shared ReadOnly Property CommentsColumn() As String
Get
Return m_CommentsColumn
End Get
End Property
Private Shared m_Comments As String = "Comments"
Public Shared ReadOnly Property Comments() As String
Get
Return m_Comments
End Get
End Property
''' <summary>
''' DateStamp recurs in Position, Score, Succession, Target and User. Here it sits beside a separate
''' ReviewDate column.
''' </summary>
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
''' EmployeeID is likewise repeated in Photo, Succession, Target and Wage, each as an independent
''' field.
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
''' After the ID pair, columns are listed alphabetically, which is the order every Columns class
''' follows.
''' </summary>
Private Shared m_IsCompletedColumn As String = "[IsCompleted]"
Public Shared ReadOnly Property IsCompletedColumn() As String
Get
Return m_IsCompletedColumn
End Get
End Property
Private Shared m_IsCompleted As String = "IsCompleted"
Public Shared ReadOnly Property IsCompleted() As String
Get
Return m_IsCompleted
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
Private Shared m_ReviewDateColumn As String = "[ReviewDate]"
Public Shared ReadOnly Property ReviewDateColumn() As String
Get
Return m_ReviewDateColumn
End Get
End Property
Private Shared m_ReviewDate As String = "ReviewDate"
Public Shared ReadOnly Property ReviewDate() As String
Get
Return m_ReviewDate
End Get
End Property
''' <summary>
''' ReviewTypeID matches the ID pair of the ReviewType class, so it is another copy to change
''' together.
''' </summary>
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
Private Shared m_ScoreColumn As String = "[Score]"
Public Shared ReadOnly Property ScoreColumn() As String
Get
Return m_ScoreColumn
End Get
End Property
Private Shared m_Score As String = "Score"
Public Shared ReadOnly Property Score() As String
Get
Return m_Score
End Get
End Property
''' <summary>
''' All members are Shared, so instances carry no state.
''' </summary>
Public Sub New()
End Sub
End Class
End Namespace
