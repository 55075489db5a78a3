''' <summary>
''' Texts of the sign-in messages (LoginService.ShowResultMessage and Authenticate). Their wording is not
''' known, so each gives its own name, as StringTable gives an id's own text.
''' </summary>
Friend NotInheritable Class Constants

    Public Const LoginFailed As String = "LoginFailed"
    Public Const LoginFailedMessage As String = "LoginFailedMessage"
    Public Const UnknownLoginErrorMessage As String = "UnknownLoginErrorMessage"

    Private Sub New()
    End Sub

End Class
