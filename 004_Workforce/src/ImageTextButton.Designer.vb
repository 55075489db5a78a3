Partial Class ImageTextButton
    Inherits BaseUserControl

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso Not _image Is Nothing Then
            _image.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private Sub InitializeComponent()
        Me.SuspendLayout()
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "ButtonItem"
        Me.Size = New System.Drawing.Size(140, 60)
        Me.ResumeLayout(False)

    End Sub
End Class
