' Keeps the column names of a county table as shared read-only pairs, bracketed for SQL and bare
' otherwise.
Namespace Database.Columns
	Public Class County
		Public Sub New()
		End Sub

		''' <summary>
		''' CountyID holds the same strings as Company.CountyID; the other four pairs repeat City's
		''' names exactly.
		''' </summary>
		Public Shared ReadOnly Property CountyIDColumn As String = "[CountyID]"
		Public Shared ReadOnly Property CountyID As String = "CountyID"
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
