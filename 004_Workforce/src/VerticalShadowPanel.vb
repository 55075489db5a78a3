' On each background paint it draws an 8-pixel-wide shaded bar down the panel's left edge. The bar
' spans the full client height. Columns 0 and 7 use ThemeColor31. Columns 1 to 6 use ThemeColor33
' at alphas 50, 75, 100, 175, 200 and 225, so the shading deepens toward column 6. OnResize forces
' a repaint because line length follows height. ColorCallback repaints when a colour-category user
' preference change reaches it.
Imports System.Drawing.Drawing2D

Friend NotInheritable Class VerticalShadowPanel

    Public Sub New()
        InitializeComponent()
    End Sub

    Protected Overrides Sub OnPaintBackground(ByVal e As PaintEventArgs)
        MyBase.OnPaintBackground(e)
        ' Smoothing is set before any line is drawn so it applies to all of them.
        e.Graphics.SmoothingMode = SmoothingMode.HighQuality

        ' Draw shaded separator bar 
        Dim p1 = New Pen(ThemePalette.ThemeColor31(), 1)
        ' Bottom minus one is the last row inside the client area. At a height of 200, for
        ' example, each line runs from y 0 to y 199.
        e.Graphics.DrawLine(p1, 0, 0, 0, Me.ClientRectangle.Bottom - 1)
        e.Graphics.DrawLine(p1, 7, 0, 7, Me.ClientRectangle.Bottom - 1)

        Dim p2 = New Pen(Color.FromArgb(50, ThemePalette.ThemeColor33()), 1)
        e.Graphics.DrawLine(p2, 1, 0, 1, Me.ClientRectangle.Bottom - 1)

        Dim p3 = New Pen(Color.FromArgb(75, ThemePalette.ThemeColor33()), 1)
        e.Graphics.DrawLine(p3, 2, 0, 2, Me.ClientRectangle.Bottom - 1)

        Dim p4 = New Pen(Color.FromArgb(100, ThemePalette.ThemeColor33()), 1)
        e.Graphics.DrawLine(p4, 3, 0, 3, Me.ClientRectangle.Bottom - 1)

        Dim p7 = New Pen(Color.FromArgb(175, ThemePalette.ThemeColor33()), 1)
        e.Graphics.DrawLine(p7, 4, 0, 4, Me.ClientRectangle.Bottom - 1)
        Dim p8 = New Pen(Color.FromArgb(200, ThemePalette.ThemeColor33()), 1)

        e.Graphics.DrawLine(p8, 5, 0, 5, Me.ClientRectangle.Bottom - 1)
        Dim p11 = New Pen(Color.FromArgb(225, ThemePalette.ThemeColor33()), 1)

        e.Graphics.DrawLine(p11, 6, 0, 6, Me.ClientRectangle.Bottom - 1)
        p1.Dispose()
        p2.Dispose()
        p3.Dispose()
        p4.Dispose()
        p7.Dispose()
        p8.Dispose()
        p11.Dispose()
    End Sub

    ''' <summary>
    ''' Every line's length depends on the height, so a resize needs a full repaint. While hidden,
    ''' only the base handler runs.
    ''' </summary>
    Protected Overrides Sub OnResize(ByVal e As EventArgs)
        If (Me.Visible) Then
            ' Invalidate only queues a paint, so calling it before the base handler is harmless.
            Invalidate()
        End If
        MyBase.OnResize(e)
    End Sub

    Private Sub ColorCallback(ByVal sender As Object, ByVal e As Microsoft.Win32.UserPreferenceChangedEventArgs)
        If (e.Category = Microsoft.Win32.UserPreferenceCategory.Color) Then
            ' Passing False repaints this panel without invalidating any child controls.
            Invalidate(Me.ClientRectangle, False)
        End If
    End Sub
End Class
