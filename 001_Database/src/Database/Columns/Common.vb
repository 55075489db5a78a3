Namespace Database.Columns

	''' <summary>
	''' Formats shared by every table's columns.
	''' </summary>
	Public Class Common

		''' <summary>
		''' A String.Format pattern that writes its first argument as a long date.
		''' </summary>
		Public Const DateFormat As String = "{0:D}"

	End Class

End Namespace
