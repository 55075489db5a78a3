Partial Class GripControl
    Inherits BaseUserControl

#Region "Windows Form Designer generated code"

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        MyBase.Dispose(disposing)
    End Sub

    Private Sub InitializeComponent()
        Me.SuspendLayout()
        '
        'VerticalResizeControl
        '
        Me.Name = "VerticalResizeControl"
        Me.Size = New System.Drawing.Size(8, 8)
        Me.ResumeLayout(False)

    End Sub
#End Region

End Class
