Imports Common
Imports Database


Friend NotInheritable Class LoginService

    '  Login
    Private Delegate Sub VoidCallback()

#Region "Login"


    ''' <summary>
    ''' Shows an error box for EntryError, LoginError or WrongPassword; any other result, Success
    ''' included, shows nothing.
    ''' </summary>
    Public Shared Sub ShowResultMessage(ByVal result As LoginResult)

        '  Select Case
        Select Case result

            Case LoginResult.EntryError

                '  Show Message
                MessageBox.Show(Constants.LoginFailedMessage, Constants.LoginFailed, _
                        MessageBoxButtons.OK, MessageBoxIcon.Error)

            Case LoginResult.LoginError

                '  Show Message
                MessageBox.Show(Constants.UnknownLoginErrorMessage, Constants.LoginFailed, _
                        MessageBoxButtons.OK, MessageBoxIcon.Error)

            Case LoginResult.WrongPassword

                '  Show Message
                MessageBox.Show("Incorrect Password Entered", Application.ProductName, _
                        MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Select
    End Sub


    ''' <summary>
    ''' Looks up the user by name and checks the password against the stored login. It runs the
    ''' reset dialog when the login is flagged, and on success makes that user current in
    ''' Workforce.Preferences. Any exception, a wrong password or a missing user included, returns
    ''' EntryError.
    ''' </summary>
    Friend Shared Function Authenticate(ByVal name As String, ByVal password As String) As LoginResult

        Try

            ' Single quotes are doubled so the name stays inside the SQL literal, so O'Neil is
            ' sent as O''Neil.
            Dim criteria As String = Columns.User.NameColumn & "='" & Replace(name, "'", "''") & "'"
            Dim userFacade As New UserFacade
            Dim user As Common.Business.User = userFacade.GetUserListWhere(criteria)(0)
            If user Is Nothing Then
                Throw New Exception()
            End If
            Dim login As Common.Business.Login = user.Logins(0)

            ' An empty stored password, or one equal to the default entry, is replaced by the
            ' default entry passed through ToggleHighBit and saved before the comparison below.
            If login.Password = String.Empty Or login.Password = SettingsAccess.GetSettings().DefaultEntry Then
                login.Password = HighBitSwapper.ToggleHighBit(SettingsAccess.GetSettings().DefaultEntry)
                Dim loginFacade As New LoginFacade
                loginFacade.UpdateLogin(login)
            End If

            '  Decrypt
            Dim decodedPass As String = HighBitSwapper.ToggleHighBitCopy(login.Password)

            If password <> decodedPass Then
                Throw New Exception(Constants.UnknownLoginErrorMessage)
            ElseIf login.IsReset Then
                ' A login flagged for reset must pick a new password here; cancelling returns
                ' EntryError before Preferences is touched.
                Using resetForm As New NewAccountDialog
                    resetForm.txtName.Text = user.Name
                    resetForm.txtOldPassword.Text = password

                    If resetForm.ShowDialog() = Windows.Forms.DialogResult.OK Then
                        '  Change Password
                        decodedPass = HighBitSwapper.ToggleHighBit(resetForm.txtNewPassword.Text).ToString()
                        UpdatePassword(login, decodedPass)
                    Else
                        Return LoginResult.EntryError
                    End If
                End Using

            End If

            ' Reached only after a matching password and any required reset; Preferences is reset
            ' first and the user set after it.
            Workforce.Preferences.ResetInstance()
            Workforce.Preferences.SetUser(user)

            Return LoginResult.Success

        Catch ex As Exception

            '  LoginError
            Return LoginResult.EntryError

        End Try

    End Function

    ''' <summary>
    ''' Stores the new password, clears IsReset so the reset dialog is skipped at the next login,
    ''' and stamps the current time. Failures are rethrown to Authenticate, which turns them into
    ''' EntryError.
    ''' </summary>
    Private Shared Sub UpdatePassword(ByVal login As Common.Business.Login, ByVal password As String)

        Try

            Dim facade As New LoginFacade
            login.Password = password
            login.IsReset = False
            login.DateStamp = Now

            facade.UpdateLogin(login)

        Catch ex As Exception
            Throw
        End Try

    End Sub

#End Region
End Class
