''' <summary>
''' Texts of the sign-in messages (LoginService.ShowResultMessage and Authenticate).
''' </summary>
Friend NotInheritable Class Constants

    Public Const LoginFailed As String = "Sign-in Failed"
    Public Const LoginFailedMessage As String = "The user name or password is not correct."
    Public Const UnknownLoginErrorMessage As String = "The sign-in could not be completed."

    Private Sub New()
    End Sub

End Class
