' Shared read-only names for the Succession columns. Each has a bracketed form for SQL text, where
' square brackets quote an identifier, and a bare form for reading DataTable or DataRow columns by
' name. The ID pair comes first and the other pairs follow alphabetically.
Namespace Database.Columns
Public Class Succession
Private Shared m_SuccessionIDColumn As String = "[SuccessionID]"
Public Shared ReadOnly Property SuccessionIDColumn() As String
Get
Return m_SuccessionIDColumn
End Get
End Property
Private Shared m_SuccessionID As String = "SuccessionID"
Public Shared ReadOnly Property SuccessionID() As String
Get
Return m_SuccessionID
End Get
End Property
''' <summary>
''' DateStamp is a separate column from EligibilityDate below. The same DateStamp strings also
''' appear in Position, Review, Score, Target and User.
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
''' DepartmentID and LocationID, like Probability and Risk further down, are defined by no other
''' Columns class, so renaming them touches only this file.
''' </summary>
Private Shared m_DepartmentIDColumn As String = "[DepartmentID]"
Public Shared ReadOnly Property DepartmentIDColumn() As String
Get
Return m_DepartmentIDColumn
End Get
End Property
Private Shared m_DepartmentID As String = "DepartmentID"
Public Shared ReadOnly Property DepartmentID() As String
Get
Return m_DepartmentID
End Get
End Property
Private Shared m_EligibilityDateColumn As String = "[EligibilityDate]"
Public Shared ReadOnly Property EligibilityDateColumn() As String
Get
Return m_EligibilityDateColumn
End Get
End Property
Private Shared m_EligibilityDate As String = "EligibilityDate"
Public Shared ReadOnly Property EligibilityDate() As String
Get
Return m_EligibilityDate
End Get
End Property
''' <summary>
''' EmployeeID is repeated in Photo, Review, Target and Wage as independent fields.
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
Private Shared m_LocationIDColumn As String = "[LocationID]"
Public Shared ReadOnly Property LocationIDColumn() As String
Get
Return m_LocationIDColumn
End Get
End Property
Private Shared m_LocationID As String = "LocationID"
Public Shared ReadOnly Property LocationID() As String
Get
Return m_LocationID
End Get
End Property
''' <summary>
''' PositionID matches the ID pair of the Position class, so renaming that column means changing
''' both.
''' </summary>
Private Shared m_PositionIDColumn As String = "[PositionID]"
Public Shared ReadOnly Property PositionIDColumn() As String
Get
Return m_PositionIDColumn
End Get
End Property
Private Shared m_PositionID As String = "PositionID"
Public Shared ReadOnly Property PositionID() As String
Get
Return m_PositionID
End Get
End Property
Private Shared m_ProbabilityColumn As String = "[Probability]"
Public Shared ReadOnly Property ProbabilityColumn() As String
Get
Return m_ProbabilityColumn
End Get
End Property
Private Shared m_Probability As String = "Probability"
Public Shared ReadOnly Property Probability() As String
Get
Return m_Probability
End Get
End Property
''' <summary>
''' Backing fields stay private behind ReadOnly properties, so the names cannot be reassigned from
''' outside the class.
''' </summary>
Private Shared m_RiskColumn As String = "[Risk]"
Public Shared ReadOnly Property RiskColumn() As String
Get
Return m_RiskColumn
End Get
End Property
Private Shared m_Risk As String = "Risk"
Public Shared ReadOnly Property Risk() As String
Get
Return m_Risk
End Get
End Property
''' <summary>
''' Every member is Shared, so an instance holds no state.
''' </summary>
Public Sub New()
End Sub
End Class
End Namespace
