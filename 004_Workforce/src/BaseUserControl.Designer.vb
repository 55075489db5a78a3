Partial Class BaseUserControl
    Inherits System.Windows.Forms.UserControl

    Private components As System.ComponentModel.IContainer = Nothing

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If (disposing AndAlso (Not Me.components Is Nothing)) Then
            Me.components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private Sub InitializeComponent()
        Me.SuspendLayout()
        '
        'DockContent
        '
        Me.Name = "DockContent"
        Me.ResumeLayout(False)

    End Sub
End Class
