' Lists a department table's column names as shared read-only pairs, one bracketed for SQL and one
' bare.
Namespace Database.Columns
	Public Class Department
		Public Sub New()
		End Sub

		''' <summary>
		''' DepartmentID uses the same strings as Application.DepartmentID, and ParentID the same as
		''' Category.ParentID.
		''' </summary>
		Public Shared ReadOnly Property DepartmentIDColumn As String = "[DepartmentID]"
		Public Shared ReadOnly Property DepartmentID As String = "DepartmentID"
		Public Shared ReadOnly Property DescriptionColumn As String = "[Description]"
		Public Shared ReadOnly Property Description As String = "Description"
		Public Shared ReadOnly Property LocationIDColumn As String = "[LocationID]"
		Public Shared ReadOnly Property LocationID As String = "LocationID"
		Public Shared ReadOnly Property NameColumn As String = "[Name]"
		Public Shared ReadOnly Property Name As String = "Name"
		Public Shared ReadOnly Property ParentIDColumn As String = "[ParentID]"
		Public Shared ReadOnly Property ParentID As String = "ParentID"
	End Class
End Namespace
