' Names the two columns of a category type table, each as a bracketed and a bare shared string.
Namespace Database.Columns
	Public Class CategoryType
		Public Sub New()
		End Sub

		Public Shared ReadOnly Property CategoryTypeIDColumn As String = "[CategoryTypeID]"
		Public Shared ReadOnly Property CategoryTypeID As String = "CategoryTypeID"
		Public Shared ReadOnly Property NameColumn As String = "[Name]"
		Public Shared ReadOnly Property Name As String = "Name"
	End Class
End Namespace
