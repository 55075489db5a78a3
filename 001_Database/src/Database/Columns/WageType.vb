Namespace Database.Columns
''' <summary>
''' Wage type column names. WageTypeID has the same text as Wage.WageTypeID; bracketed for SQL, bare
''' for DataRow lookup.
''' </summary>
Public Class WageType
''' <summary>
''' Shared, so one copy serves all callers; only the read-only property exposes it.
''' </summary>
Private Shared m_WageTypeIDColumn As String = "[WageTypeID]"
Public Shared ReadOnly Property WageTypeIDColumn() As String
Get
Return m_WageTypeIDColumn
End Get
End Property
''' <summary>
''' The bracketed field's text without the brackets, so row lookups find the column a query selected
''' through WageTypeIDColumn.
''' </summary>
Private Shared m_WageTypeID As String = "WageTypeID"
Public Shared ReadOnly Property WageTypeID() As String
Get
Return m_WageTypeID
End Get
End Property
''' <summary>
''' Keep each bracketed value equal to its bare partner wrapped in brackets, or queries and row
''' lookups disagree.
''' </summary>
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
''' All members are Shared, so instances hold no state.
''' </summary>
Public Sub New()
End Sub
End Class
End Namespace
