' Gives a code table's two column names, each as a bracketed and a bare shared read-only string.
Namespace Database.Columns
	Public Class Code
		Public Sub New()
		End Sub

		Public Shared ReadOnly Property CodeIDColumn As String = "[CodeID]"
		Public Shared ReadOnly Property CodeID As String = "CodeID"
		Public Shared ReadOnly Property NameColumn As String = "[Name]"
		Public Shared ReadOnly Property Name As String = "Name"
	End Class
End Namespace
