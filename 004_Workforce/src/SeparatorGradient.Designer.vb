Partial Class SeparatorGradient
    Inherits BaseUserControl

    'UserControl overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        MyBase.Dispose(disposing)
    End Sub

    Private Sub InitializeComponent()
        MyBase.SuspendLayout()
        Me.Name = "ButtonBar"
        Me.Size = New System.Drawing.Size(8, 8)
        MyBase.ResumeLayout(False)

    End Sub

End Class
