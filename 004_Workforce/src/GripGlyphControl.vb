' Paints a fixed corner glyph in the top-left 16 by 16 pixels. It is built from nested L shapes,
' where offset n draws a horizontal line along row n from x 0 to n and a vertical line down column
' n from row n-1 to 0. Offsets 8 and 15 use solid ThemeColor31. Offsets 9 to 14 use ThemeColor33
' with alpha falling from 225 at 14 to 50 at 9, which fades the band between the solid lines.
' Resizing invalidates the control so the glyph is redrawn.
Partial Friend NotInheritable Class GripGlyphControl

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub

    Protected Overrides Sub OnPaintBackground(ByVal e As System.Windows.Forms.PaintEventArgs)
        MyBase.OnPaintBackground(e)

        e.Graphics.SmoothingMode = Drawing2D.SmoothingMode.HighQuality

        ' Every pen is created on each paint and disposed at the end of this method.
        Dim pen_0 As New Pen(ThemePalette.ThemeColor31(), 1)
        e.Graphics.DrawLine(pen_0, 0, 15, 15, 15)
        e.Graphics.DrawLine(pen_0, 15, 14, 15, 0)

        e.Graphics.DrawLine(pen_0, 0, 8, 8, 8)
        e.Graphics.DrawLine(pen_0, 8, 7, 8, 0)

        ' At offset 9 the alpha is 50, the faintest line, next to the solid line at 8. It rises
        ' through 75, 100, 175, 200 and 225 out to offset 14.
        Dim pen_8 As New Pen(Color.FromArgb(50, ThemePalette.ThemeColor33()), 1)
        e.Graphics.DrawLine(pen_8, 0, 9, 9, 9)
        e.Graphics.DrawLine(pen_8, 9, 8, 9, 0)

        Dim pen_7 As New Pen(Color.FromArgb(75, ThemePalette.ThemeColor33()), 1)
        e.Graphics.DrawLine(pen_7, 0, 10, 10, 10)
        e.Graphics.DrawLine(pen_7, 10, 9, 10, 0)

        Dim pen_6 As New Pen(Color.FromArgb(100, ThemePalette.ThemeColor33()), 1)
        e.Graphics.DrawLine(pen_6, 0, 11, 11, 11)
        e.Graphics.DrawLine(pen_6, 11, 10, 11, 0)

        Dim pen_5 As New Pen(Color.FromArgb(175, ThemePalette.ThemeColor33()), 1)
        e.Graphics.DrawLine(pen_5, 0, 12, 12, 12)
        e.Graphics.DrawLine(pen_5, 12, 11, 12, 0)

        Dim pen_4 As New Pen(Color.FromArgb(200, ThemePalette.ThemeColor33()), 1)
        e.Graphics.DrawLine(pen_4, 0, 13, 13, 13)
        e.Graphics.DrawLine(pen_4, 13, 12, 13, 0)

        Dim pen_3 As New Pen(Color.FromArgb(225, ThemePalette.ThemeColor33()), 1)
        e.Graphics.DrawLine(pen_3, 0, 14, 14, 14)
        e.Graphics.DrawLine(pen_3, 14, 13, 14, 0)
        pen_0.Dispose()
        pen_8.Dispose()
        pen_7.Dispose()
        pen_6.Dispose()
        pen_5.Dispose()
        pen_4.Dispose()
        pen_3.Dispose()
    End Sub

    Protected Overrides Sub OnResize(ByVal e As System.EventArgs)
        ' While the control is hidden, no repaint is queued; the base handler always runs, so
        ' Resize subscribers are notified.
        If Me.Visible Then
            ' The glyph uses absolute coordinates, so it does not scale. Invalidating only makes
            ' the background repaint over the resized area.
            Me.Invalidate()
        End If
        MyBase.OnResize(e)
    End Sub
End Class
