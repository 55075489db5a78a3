Partial Friend NotInheritable Class ActionForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds the three buttons, which stay anchored to the bottom edge when the form resizes.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    Protected Function btnSend_Click() As String
    End Function

End Class
