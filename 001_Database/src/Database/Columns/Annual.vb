' Keeps each column name of one table twice as shared read-only strings: bracketed for a delimited
' SQL identifier, bare for the plain name.
Namespace Database.Columns
	Public Class Annual
		Public Sub New()
		End Sub

		''' <summary>
		''' Each bracketed string is its bare twin inside one pair of square brackets, and neither
		''' is built from the other, so a rename must change both.
		''' </summary>
		Public Shared ReadOnly Property AnnualIDColumn As String = "[AnnualID]"
		Public Shared ReadOnly Property AnnualID As String = "AnnualID"
		Public Shared ReadOnly Property AccountIDColumn As String = "[AccountID]"
		Public Shared ReadOnly Property AccountID As String = "AccountID"
		Public Shared ReadOnly Property DateStampColumn As String = "[DateStamp]"
		Public Shared ReadOnly Property DateStamp As String = "DateStamp"
		Public Shared ReadOnly Property EmployeeIDColumn As String = "[EmployeeID]"
		Public Shared ReadOnly Property EmployeeID As String = "EmployeeID"
		Public Shared ReadOnly Property ResidualColumn As String = "[Residual]"
		Public Shared ReadOnly Property Residual As String = "Residual"
		Public Shared ReadOnly Property ValueColumn As String = "[Value]"
		Public Shared ReadOnly Property Value As String = "Value"
	End Class
End Namespace
