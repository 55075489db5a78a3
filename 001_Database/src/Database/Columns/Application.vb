' Gives the column names of an application table as shared read-only pairs, one bracketed for SQL
' and one bare.
Namespace Database.Columns
	Public Class Application
		Public Sub New()
		End Sub

		Public Shared ReadOnly Property ApplicationIDColumn As String = "[ApplicationID]"
		Public Shared ReadOnly Property ApplicationID As String = "ApplicationID"
		''' <summary>
		''' ApplicantID holds the same text as Applicant.ApplicantID, so either class yields the
		''' same name when both tables are referenced together.
		''' </summary>
		Public Shared ReadOnly Property ApplicantIDColumn As String = "[ApplicantID]"
		Public Shared ReadOnly Property ApplicantID As String = "ApplicantID"
		Public Shared ReadOnly Property DateStampColumn As String = "[DateStamp]"
		Public Shared ReadOnly Property DateStamp As String = "DateStamp"
		Public Shared ReadOnly Property DepartmentIDColumn As String = "[DepartmentID]"
		Public Shared ReadOnly Property DepartmentID As String = "DepartmentID"
		Public Shared ReadOnly Property PositionIDColumn As String = "[PositionID]"
		Public Shared ReadOnly Property PositionID As String = "PositionID"
	End Class
End Namespace
