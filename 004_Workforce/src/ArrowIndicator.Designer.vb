Partial Class ArrowIndicator
    Inherits BaseUserControl

    Private components As System.ComponentModel.Container = Nothing

#Region "Windows Form Designer generated code"

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
            If Not _disableLinearGradientBrush Is Nothing Then
                _disableLinearGradientBrush.Dispose()
            End If
            If Not _pnlTopRightPen Is Nothing Then
                _pnlTopRightPen.Dispose()
            End If
            If Not _pnlBottomLeftPen Is Nothing Then
                _pnlBottomLeftPen.Dispose()
            End If
            If _arrowPath IsNot Nothing Then _arrowPath.Dispose()
            If _shadowLoopPath IsNot Nothing Then _shadowLoopPath.Dispose()
            If _shadowLoopRegion IsNot Nothing Then _shadowLoopRegion.Dispose()
            If _gradientBrush IsNot Nothing Then _gradientBrush.Dispose()
            If _gradientBrush2 IsNot Nothing Then _gradientBrush2.Dispose()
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
