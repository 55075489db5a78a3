''' <summary>
''' Display formats of the letter dialogs.
''' </summary>
Friend NotInheritable Class Constant

    ''' <summary>
    ''' A String.Format pattern that writes a date as its month's full name, as the month boxes of
    ''' EmployeeEditForm list them.
    ''' </summary>
    Public Const FormatLongDate As String = "{0:MMMM}"

    Private Sub New()
    End Sub

End Class
