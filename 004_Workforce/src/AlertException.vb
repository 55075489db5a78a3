''' <summary>
''' An exception that carries alert text and, on request, shows it in a stop-icon message box; with
''' empty or Nothing text, ShowAlert does nothing.
''' </summary>
Friend NotInheritable Class AlertException
    Inherits ApplicationException

    Private _message As String = String.Empty

    Public Sub New()
    End Sub

    Public Sub New(ByVal alert As String)
        _message = alert
    End Sub

    Public Sub ShowAlert()
        If _message <> String.Empty Then
            MessageBox.Show(_message, StringTable.GetString(-2086254374), MessageBoxButtons.OK, MessageBoxIcon.Hand)
        End If
    End Sub

End Class
