Partial Friend NotInheritable Class GripGlyphControl
    Inherits BaseUserControl

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        MyBase.Dispose(disposing)
    End Sub

    Private Sub InitializeComponent()
        '
        'ButtonPanel
        '
        Me.SuspendLayout()
        Me.Name = "ButtonPanel"
        Me.Size = New System.Drawing.Size(16, 16)
        Me.ResumeLayout(False)

    End Sub

End Class
