Partial Class ArrowIndicator
    Inherits BaseUserControl

    Private components As System.ComponentModel.Container = Nothing

#Region "Windows Form Designer generated code"

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
            DisposeDrawingObjects()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private Sub InitializeComponent()
        Me.SuspendLayout()
        '
        'GradientBox
        '
        Me.Name = "GradientBox"
        Me.Size = New System.Drawing.Size(16, 16)
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
