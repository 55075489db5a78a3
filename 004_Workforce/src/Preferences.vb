''' <summary>
''' The session of the signed-in user. LoginService resets it and records the user at each sign-in;
''' the main window reads the user (File > Security sets that user's password).
''' </summary>
Friend NotInheritable Class Preferences

    Private Shared _user As Common.Business.User = Nothing

    Private Sub New()
    End Sub

    ''' <summary>
    ''' Forgets the previous user.
    ''' </summary>
    Public Shared Sub ResetInstance()
        _user = Nothing
    End Sub

    Public Shared Sub SetUser(ByVal user As Common.Business.User)
        _user = user
    End Sub

    ''' <summary>
    ''' Nothing until someone signs in (password protection off at start).
    ''' </summary>
    Public Shared ReadOnly Property User() As Common.Business.User
        Get
            Return _user
        End Get
    End Property

End Class
