' Holds a country table's column names as shared read-only pairs of bracketed SQL identifiers and
' bare names.
Namespace Database.Columns
	Public Class Country
		Public Sub New()
		End Sub

		Public Shared ReadOnly Property CountryIDColumn As String = "[CountryID]"
		Public Shared ReadOnly Property CountryID As String = "CountryID"
		''' <summary>
		''' The Code column name here is text only and shares its string with no member of the Code
		''' class, whose names are CodeID and Name.
		''' </summary>
		Public Shared ReadOnly Property CodeColumn As String = "[Code]"
		Public Shared ReadOnly Property Code As String = "Code"
		Public Shared ReadOnly Property IsActiveColumn As String = "[IsActive]"
		Public Shared ReadOnly Property IsActive As String = "IsActive"
		Public Shared ReadOnly Property NameColumn As String = "[Name]"
		Public Shared ReadOnly Property Name As String = "Name"
		Public Shared ReadOnly Property ShortNameColumn As String = "[ShortName]"
		Public Shared ReadOnly Property ShortName As String = "ShortName"
	End Class
End Namespace
