''' <summary>
''' On each background paint it draws a small fixed corner mark at the panel's top-left, about 20 by
''' 11 pixels, whatever the panel's size. An outline in ThemeColor31 is traced first. Ten further
''' pens in ThemeColor33 then add rows and short strokes whose alpha rises from 50 to 255, so the
''' shading grows more opaque toward the mark's lower point. Every pen is created, used and disposed
''' within the one call, and no state is kept between paints.
''' </summary>
Friend NotInheritable Class GradientCornerPanel

	Public Sub New()
		' This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub

	Protected Overrides Sub OnPaintBackground(ByVal e As PaintEventArgs)
		' Calling the base class OnPaintBackground
		MyBase.OnPaintBackground(e)

		Dim p1 As Pen = New Pen(ThemePalette.ThemeColor31(), 1)

		' These four lines trace a V outline between x 0 and 19 and y 0 and 10, closing at the
		' bottom near (9,10).
		e.Graphics.DrawLine(p1, 13, 0, 18, 0)
		e.Graphics.DrawLine(p1, 19, 1, 10, 10)
		e.Graphics.DrawLine(p1, 9, 10, 0, 1)
		e.Graphics.DrawLine(p1, 1, 0, 6, 0)

		' From here each pen's alpha is 25 higher than the last, from 50 up to 250 and then 255.
		' Each pen draws one row at a y one lower than the pen before, plus a short vertical
		' stroke one column further right.
		Dim p2 As Pen = New Pen(Color.FromArgb(50, _
												 ThemePalette.ThemeColor33()), 1)

		e.Graphics.DrawLine(p2, 1, 1, 6, 1)
		e.Graphics.DrawLine(p2, 7, 1, 7, 0)

		Dim p3 As Pen = New Pen(Color.FromArgb(75, _
												 ThemePalette.ThemeColor33()), 1)

		e.Graphics.DrawLine(p3, 2, 2, 8, 2)
		e.Graphics.DrawLine(p3, 8, 1, 8, 0)

		Dim p4 As Pen = New Pen(Color.FromArgb(100, _
												 ThemePalette.ThemeColor33()), 1)

		e.Graphics.DrawLine(p4, 3, 3, 9, 3)
		e.Graphics.DrawLine(p4, 9, 2, 9, 0)

		Dim p5 As Pen = New Pen(Color.FromArgb(125, _
												 ThemePalette.ThemeColor33()), _
												 1)

		e.Graphics.DrawLine(p5, 4, 4, 10, 4)
		e.Graphics.DrawLine(p5, 10, 3, 10, 0)

		Dim p6 As Pen = New Pen(Color.FromArgb(150, _
												 ThemePalette.ThemeColor33()), 1)

		e.Graphics.DrawLine(p6, 5, 5, 11, 5)
		e.Graphics.DrawLine(p6, 11, 4, 11, 0)

		Dim p7 As Pen = New Pen(Color.FromArgb(175, _
												 ThemePalette.ThemeColor33()), 1)

		e.Graphics.DrawLine(p7, 6, 6, 12, 6)
		e.Graphics.DrawLine(p7, 12, 5, 12, 0)

		Dim p8 As Pen = New Pen(Color.FromArgb(200, _
												 ThemePalette.ThemeColor33()), 1)

		e.Graphics.DrawLine(p8, 7, 7, 12, 7)
		e.Graphics.DrawLine(p8, 13, 6, 13, 1)

		Dim p9 As Pen = New Pen(Color.FromArgb(225, _
												 ThemePalette.ThemeColor33()), 1)

		e.Graphics.DrawLine(p9, 8, 8, 11, 8)
		e.Graphics.DrawLine(p9, 14, 5, 14, 1)

		Dim p10 As Pen = New Pen(Color.FromArgb(250, _
												 ThemePalette.ThemeColor33()), 1)

		e.Graphics.DrawLine(p10, 9, 9, 10, 9)
		e.Graphics.DrawLine(p10, 15, 4, 15, 1)

		Dim p11 As Pen = New Pen(Color.FromArgb(255, _
												 ThemePalette.ThemeColor33()), 1)

		e.Graphics.DrawLine(p11, 16, 3, 16, 1)
		e.Graphics.DrawLine(p11, 17, 2, 17, 1)
		e.Graphics.DrawLine(p11, 18, 1, 17, 1)
		' Each pen holds a GDI+ resource, so all eleven are released before the method returns.
		p1.Dispose()
		p2.Dispose()
		p3.Dispose()
		p4.Dispose()
		p5.Dispose()
		p6.Dispose()
		p7.Dispose()
		p8.Dispose()
		p9.Dispose()
		p10.Dispose()
		p11.Dispose()

	End Sub
End Class
