' Gives the column names of a day table as shared read-only pairs of bracketed and bare strings.
Namespace Database.Columns
	Public Class Day
		Public Sub New()
		End Sub

		Public Shared ReadOnly Property DayIDColumn As String = "[DayID]"
		Public Shared ReadOnly Property DayID As String = "DayID"
		''' <summary>
		''' EmployeeID has the same text as Annual.EmployeeID.
		''' </summary>
		Public Shared ReadOnly Property EmployeeIDColumn As String = "[EmployeeID]"
		Public Shared ReadOnly Property EmployeeID As String = "EmployeeID"
		Public Shared ReadOnly Property OvertimeColumn As String = "[Overtime]"
		Public Shared ReadOnly Property Overtime As String = "Overtime"
		Public Shared ReadOnly Property StatusIDColumn As String = "[StatusID]"
		Public Shared ReadOnly Property StatusID As String = "StatusID"
		Public Shared ReadOnly Property ValueColumn As String = "[Value]"
		Public Shared ReadOnly Property Value As String = "Value"
		''' <summary>
		''' WeekDayID and WeekID are distinct columns, and WeekDayID differs from Company's
		''' FirstDayOfWeekDayID.
		''' </summary>
		Public Shared ReadOnly Property WeekDayIDColumn As String = "[WeekDayID]"
		Public Shared ReadOnly Property WeekDayID As String = "WeekDayID"
		Public Shared ReadOnly Property WeekIDColumn As String = "[WeekID]"
		Public Shared ReadOnly Property WeekID As String = "WeekID"
		''' <summary>
		''' DayDate has only the bare form; no bracketed DayDateColumn is declared, so the delimited
		''' name has to be written by the caller.
		''' </summary>
		Public Shared ReadOnly Property DayDate As String = "DayDate"
	End Class
End Namespace
