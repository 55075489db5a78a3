' Shared read-only names for the Position columns, each exposed twice: bracketed for SQL text,
' where square brackets quote an identifier, and bare for reading a DataRow or DataTable column by
' name.
Namespace Database.Columns
Public Class Position
''' <summary>
''' As in the other Columns classes, the ID pair comes first and the remaining pairs follow in
''' alphabetical order, so a new column belongs at its alphabetical place.
''' </summary>
Private Shared m_PositionIDColumn As String = "[PositionID]"
Public Shared ReadOnly Property PositionIDColumn() As String
Get
Return m_PositionIDColumn
End Get
End Property
''' <summary>
''' PositionID is also defined separately in Succession, so renaming the column means editing both
''' classes.
''' </summary>
Private Shared m_PositionID As String = "PositionID"
Public Shared ReadOnly Property PositionID() As String
Get
Return m_PositionID
End Get
End Property
Private Shared m_BaseSalaryColumn As String = "[BaseSalary]"
Public Shared ReadOnly Property BaseSalaryColumn() As String
Get
Return m_BaseSalaryColumn
End Get
End Property
Private Shared m_BaseSalary As String = "BaseSalary"
Public Shared ReadOnly Property BaseSalary() As String
Get
Return m_BaseSalary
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
Private Shared m_DescriptionColumn As String = "[Description]"
Public Shared ReadOnly Property DescriptionColumn() As String
Get
Return m_DescriptionColumn
End Get
End Property
Private Shared m_Description As String = "Description"
Public Shared ReadOnly Property Description() As String
Get
Return m_Description
End Get
End Property
Private Shared m_GradeColumn As String = "[Grade]"
Public Shared ReadOnly Property GradeColumn() As String
Get
Return m_GradeColumn
End Get
End Property
Private Shared m_Grade As String = "Grade"
Public Shared ReadOnly Property Grade() As String
Get
Return m_Grade
End Get
End Property
''' <summary>
''' Backing fields are private and reachable only through ReadOnly properties, so no caller can
''' alter a name at run time.
''' </summary>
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
Private Shared m_PointsColumn As String = "[Points]"
Public Shared ReadOnly Property PointsColumn() As String
Get
Return m_PointsColumn
End Get
End Property
Private Shared m_Points As String = "Points"
Public Shared ReadOnly Property Points() As String
Get
Return m_Points
End Get
End Property
''' <summary>
''' Every member is Shared, so an instance adds nothing over using the class name.
''' </summary>
Public Sub New()
End Sub
End Class
End Namespace
