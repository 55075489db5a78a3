' Stores a city table's column names as shared read-only pairs, bracketed for SQL identifiers and
' bare otherwise.
Namespace Database.Columns
	Public Class City
		Public Sub New()
		End Sub

		''' <summary>
		''' CityID has the same text as Company.CityID, unlike Applicant's plain City column.
		''' </summary>
		Public Shared ReadOnly Property CityIDColumn As String = "[CityID]"
		Public Shared ReadOnly Property CityID As String = "CityID"
		Public Shared ReadOnly Property IsActiveColumn As String = "[IsActive]"
		Public Shared ReadOnly Property IsActive As String = "IsActive"
		Public Shared ReadOnly Property NameColumn As String = "[Name]"
		Public Shared ReadOnly Property Name As String = "Name"
		Public Shared ReadOnly Property NumberColumn As String = "[Number]"
		Public Shared ReadOnly Property Number As String = "Number"
		Public Shared ReadOnly Property TaxColumn As String = "[Tax]"
		Public Shared ReadOnly Property Tax As String = "Tax"
	End Class
End Namespace
