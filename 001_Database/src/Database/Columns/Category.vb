' Holds the column names of a category table as shared read-only pairs of bracketed and bare
' strings.
Namespace Database.Columns
	Public Class Category
		Public Sub New()
		End Sub

		Public Shared ReadOnly Property CategoryIDColumn As String = "[CategoryID]"
		Public Shared ReadOnly Property CategoryID As String = "CategoryID"
		Public Shared ReadOnly Property AcronymColumn As String = "[Acronym]"
		Public Shared ReadOnly Property Acronym As String = "Acronym"
		''' <summary>
		''' CategoryTypeID has the same strings as CategoryType.CategoryTypeID.
		''' </summary>
		Public Shared ReadOnly Property CategoryTypeIDColumn As String = "[CategoryTypeID]"
		Public Shared ReadOnly Property CategoryTypeID As String = "CategoryTypeID"
		Public Shared ReadOnly Property DescriptionColumn As String = "[Description]"
		Public Shared ReadOnly Property Description As String = "Description"
		Public Shared ReadOnly Property NameColumn As String = "[Name]"
		Public Shared ReadOnly Property Name As String = "Name"
		''' <summary>
		''' ParentID is declared with the same text in Department, so both classes produce identical
		''' names for it.
		''' </summary>
		Public Shared ReadOnly Property ParentIDColumn As String = "[ParentID]"
		Public Shared ReadOnly Property ParentID As String = "ParentID"
		''' <summary>
		''' Brackets keep a word like Sequence read as an identifier.
		''' </summary>
		Public Shared ReadOnly Property SequenceColumn As String = "[Sequence]"
		Public Shared ReadOnly Property Sequence As String = "Sequence"
	End Class
End Namespace
