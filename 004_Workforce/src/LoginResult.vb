''' <summary>
''' The outcome of LoginService.Authenticate; ShowResultMessage shows the message for each failure.
''' </summary>
Friend Enum LoginResult
    Success
    EntryError
    LoginError
    WrongPassword
End Enum
