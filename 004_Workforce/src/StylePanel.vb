Partial Class StylePanel

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.
        Me.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007

    End Sub

End Class
