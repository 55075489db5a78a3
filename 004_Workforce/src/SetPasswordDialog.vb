''' <summary>
''' Asks for the password that protects the program when password protection is turned on. The
''' caller reads the entered password from txtName after OK.
''' </summary>
Friend NotInheritable Class SetPasswordDialog
    Inherits ConfirmDialog

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

End Class
