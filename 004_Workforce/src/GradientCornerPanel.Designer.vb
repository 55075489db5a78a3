Partial Class GradientCornerPanel
    Inherits BaseUserControl

    'UserControl overrides dispose to clean up the component list.

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
		MyBase.Dispose(disposing)
	End Sub

#Region "Windows Form Designer generated code"

    Private Sub InitializeComponent()
        Me.SuspendLayout()
        '
        'GradientCornerPanel
        '
        Me.Name = "UC_SeparatorBar"
        Me.Size = New System.Drawing.Size(8, 8)
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
