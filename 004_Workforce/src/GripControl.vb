' Paints a small grip figure on every background paint. It draws a chevron outline in ThemeColor31
' and fills the inside with one-pixel lines in ThemeColor33 whose alpha rises from 50 to 255. All
' coordinates are constants, so the figure's size and position ignore the control's size. Every
' pen is created and disposed within the same paint.
Partial Friend NotInheritable Class GripControl

    Public Sub New()
        InitializeComponent()
    End Sub

    Protected Overrides Sub OnPaintBackground(ByVal pe As System.Windows.Forms.PaintEventArgs)
        MyBase.OnPaintBackground(pe)


        Dim grayPen As New Pen(ThemePalette.ThemeColor31(), 1.0F)

        Dim shadowPen1 As Pen
        Dim shadowPen2 As Pen
        Dim shadowPen3 As Pen
        Dim shadowPen4 As Pen
        Dim shadowPen5 As Pen
        Dim shadowPen6 As Pen
        Dim shadowPen7 As Pen

        ' Outline of a right-pointing chevron about 11 by 20 pixels. The left edge is left open at
        ' rows 7 to 12, where the shading rows start at x 0.
        pe.Graphics.DrawLine(grayPen, 0, 6, 0, 1)
        pe.Graphics.DrawLine(grayPen, 1, 0, 10, 9)
        pe.Graphics.DrawLine(grayPen, 10, 10, 1, 19)
        pe.Graphics.DrawLine(grayPen, 0, 18, 0, 13)


        ' For step k from 0 to 5 the alpha is 50 + 25k. Each step draws a row at y 7+k from x 0 to
        ' k+1, and a column at x k+1 from y 6+k up to 1+k. For example, k = 3 gives alpha 125 with
        ' (0,10)-(4,10) and (4,9)-(4,4).
        Dim pen1 As New Pen(Color.FromArgb(50, ThemePalette.ThemeColor33()), 1.0F)
        pe.Graphics.DrawLine(pen1, 0, 7, 1, 7)
        pe.Graphics.DrawLine(pen1, 1, 6, 1, 1)

        shadowPen1 = New Pen(Color.FromArgb(75, ThemePalette.ThemeColor33()), 1.0F)
        pe.Graphics.DrawLine(shadowPen1, 0, 8, 2, 8)
        pe.Graphics.DrawLine(shadowPen1, 2, 7, 2, 2)

        shadowPen2 = New Pen(Color.FromArgb(100, ThemePalette.ThemeColor33()), 1.0F)
        pe.Graphics.DrawLine(shadowPen2, 0, 9, 3, 9)
        pe.Graphics.DrawLine(shadowPen2, 3, 8, 3, 3)


        shadowPen3 = New Pen(Color.FromArgb(125, ThemePalette.ThemeColor33()), 1.0F)
        pe.Graphics.DrawLine(shadowPen3, 0, 10, 4, 10)
        pe.Graphics.DrawLine(shadowPen3, 4, 9, 4, 4)


        shadowPen4 = New Pen(Color.FromArgb(150, ThemePalette.ThemeColor33()), 1.0F)
        pe.Graphics.DrawLine(shadowPen4, 0, 11, 5, 11)
        pe.Graphics.DrawLine(shadowPen4, 5, 10, 5, 5)


        shadowPen5 = New Pen(Color.FromArgb(175, ThemePalette.ThemeColor33()), 1.0F)
        pe.Graphics.DrawLine(shadowPen5, 0, 12, 6, 12)
        pe.Graphics.DrawLine(shadowPen5, 6, 11, 6, 6)


        ' From alpha 200 on, the rows start at x 1 and lose one pixel per row down to y 17,
        ' tapering the shading into the chevron's lower point.
        shadowPen6 = New Pen(Color.FromArgb(200, ThemePalette.ThemeColor33()), 1.0F)
        pe.Graphics.DrawLine(shadowPen6, 1, 13, 6, 13)
        pe.Graphics.DrawLine(shadowPen6, 7, 12, 7, 7)

        Dim shadowPen7_ As Pen
        shadowPen7_ = New Pen(Color.FromArgb(225, ThemePalette.ThemeColor33()), 1.0F)
        pe.Graphics.DrawLine(shadowPen7_, 1, 14, 5, 14)
        pe.Graphics.DrawLine(shadowPen7_, 8, 11, 8, 8)

        shadowPen7 = New Pen(Color.FromArgb(250, ThemePalette.ThemeColor33()), 1.0F)
        pe.Graphics.DrawLine(shadowPen7, 1, 15, 4, 15)
        pe.Graphics.DrawLine(shadowPen7, 9, 10, 9, 9)

        Dim shadowPen8 As Pen
        shadowPen8 = New Pen(Color.FromArgb(255, ThemePalette.ThemeColor33()), 1.0F)

        pe.Graphics.DrawLine(shadowPen8, 1, 16, 3, 16)

        pe.Graphics.DrawLine(shadowPen8, 1, 17, 2, 17)
        pe.Graphics.DrawLine(shadowPen8, 1, 18, 1, 17)
        grayPen.Dispose()
        pen1.Dispose()
        shadowPen1.Dispose()
        shadowPen2.Dispose()
        shadowPen3.Dispose()
        shadowPen4.Dispose()
        shadowPen5.Dispose()
        shadowPen6.Dispose()
        shadowPen7_.Dispose()
        shadowPen7.Dispose()
        shadowPen8.Dispose()

    End Sub

End Class
