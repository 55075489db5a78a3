' Fills the whole control with a horizontal gradient between two theme colors, and repaints on
' every resize while visible.
Partial Friend NotInheritable Class GradientBarControl

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>Paint the control.</summary>
    Protected Overrides Sub OnPaintBackground(ByVal pe As System.Windows.Forms.PaintEventArgs)
        ' Call earlier version
        MyBase.OnPaintBackground(pe)

        ' The blend runs from x 0 to the right edge, so its span follows the width; this is why a
        ' visible resize invalidates.
        Dim rectGrad As New Drawing2D.LinearGradientBrush( _
            New Point(0, 0), _
            New Point(ClientRectangle.Right, 0), _
            ThemePalette.ThemeColor48(), ThemePalette.ThemeColor30())

        pe.Graphics.FillRectangle(rectGrad, ClientRectangle)
        rectGrad.Dispose()
    End Sub

    Protected Overrides Sub OnResize(ByVal e As System.EventArgs)
        ' A hidden bar skips the repaint.
        If Not Visible Then
            MyBase.OnResize(e)
            Exit Sub
        End If
        Invalidate()
        MyBase.OnResize(e)
    End Sub

End Class
