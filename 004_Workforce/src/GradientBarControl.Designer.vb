Partial Class GradientBarControl
    Inherits BaseUserControl

#Region "Windows Form Designer generated code"

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        MyBase.Dispose(disposing)
    End Sub

    Private Sub InitializeComponent()
        '
        'VerticalDivider
        '
        Me.Name = "VerticalDivider"
        Me.Size = New System.Drawing.Size(8, 1)

    End Sub
#End Region

End Class
