' Its constructor only calls InitializeComponent, adding no behavior.
Partial Friend Class BaseUserControl

    Public Sub New()
        Me.InitializeComponent()
    End Sub

End Class
