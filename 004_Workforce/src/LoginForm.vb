''' <summary>
''' Sign-in dialog shown at start-up while password protection is on. OK checks the name and
''' password through LoginService; a refused sign-in shows its message and leaves the dialog open.
''' Cancel, or closing the window, returns Cancel to the caller.
''' </summary>
Friend NotInheritable Class LoginForm
    Inherits ConfirmDialog

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
        ' On Mono the button's DialogResult ends the dialog even if Click sets None, so OK is set below.
        ConfirmButton.DialogResult = Windows.Forms.DialogResult.None
    End Sub

    ''' <summary>
    ''' OK is set only on success; a refused sign-in shows its message and the dialog stays open.
    ''' </summary>
    Private Sub OnConfirmClick(ByVal sender As Object, ByVal e As EventArgs) Handles ConfirmButton.Click
        Dim result As LoginResult = LoginService.Authenticate(txtName.Text, txtPassword.Text)
        If result = LoginResult.Success Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
        Else
            LoginService.ShowResultMessage(result)
            txtPassword.Focus()
            txtPassword.SelectAll()
        End If
    End Sub

End Class
