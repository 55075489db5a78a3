' Startup task that shows a modal login form when a stored setting is on, and stops with a
' validation exception if the user does not confirm the form.
Imports Common

Namespace Commands.FileMenu
<Serializable()> Friend NotInheritable Class cmdLogin

    Inherits StartupTask

#Region " Construction "
    <System.Diagnostics.DebuggerStepThrough()> Public Sub New()
        MyBase.New()
        Initialize()
    End Sub
#End Region

#Region " Initialization "
    Private Sub Initialize()

    End Sub
#End Region

#Region " Base class overrides "
    Public Overrides Sub Execute()
        'Show Login form if not loggedin
        If SettingsAccess.GetSettings().SerializeValue Then
            Dim fLogin As New LoginForm
            ' Any dialog result other than OK, such as Cancel or closing the window, ends Execute
            ' with the exception; when the setting is False no form is shown.
            If fLogin.ShowDialog() <> Windows.Forms.DialogResult.OK Then
                Throw New ValidationException("WPRSessionCancelled") 'Session cancelled
            End If

        End If
    End Sub

#End Region

End Class
End Namespace
