''' <summary>
''' An exception whose warning text is both its Message and, through ShowWarning, a stop-icon
''' message box; empty or Nothing text shows no box.
''' </summary>
Friend NotInheritable Class ValidationException
    Inherits ApplicationException

    Private _message As String = String.Empty

    Public Sub New(ByVal warning As String)
        MyBase.New(warning)
        _message = warning
    End Sub

    Public Sub ShowWarning()
        If _message <> String.Empty Then
            MessageBox.Show(_message, StringTable.GetString(-2086254374), MessageBoxButtons.OK, MessageBoxIcon.Hand)
        End If
    End Sub

End Class
