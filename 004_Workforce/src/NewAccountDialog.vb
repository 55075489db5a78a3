''' <summary>
''' Asks for a new password when a login has been reset. LoginService fills in the name and the
''' old password, and reads the new one after OK.
''' </summary>
Friend NotInheritable Class NewAccountDialog
    Inherits ConfirmDialog

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

End Class
