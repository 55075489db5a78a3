Partial Class ToolGlyph
    Inherits BaseUserControl

    'UserControl overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        MyBase.Dispose(disposing)
    End Sub

    Private Sub InitializeComponent()
        MyBase.SuspendLayout()
        Me.Name = "LowerRightToolStripSeparator"
        Me.Size = New System.Drawing.Size(16, 16)
        MyBase.ResumeLayout(False)

    End Sub

End Class
