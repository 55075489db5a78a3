' Paints a 16 by 16 corner glyph. The outline is drawn in ThemeColor31: the top row, the right
' column, and an inner step along row 7 and column 8. Six shaded pairs in ThemeColor33 fill the
' space between them. For shade r from 1 to 6, the horizontal line on row r runs from x 0 to 14
' minus r, and the vertical line on column 8 plus r runs from row 7 minus r down to 15. Alpha
' rises from 50 at r = 1 to 225 at r = 6.
Imports System.ComponentModel

Friend NotInheritable Class ToolGlyph
    Inherits BaseUserControl

#Region " Component Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Component Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

#End Region


#Region "GDI+"
    Protected Overrides Sub OnPaintBackground(ByVal e As System.Windows.Forms.PaintEventArgs)
        MyBase.OnPaintBackground(e)
        e.Graphics.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.HighQuality

        ' The outline coordinates are fixed, so the glyph keeps its size and stays anchored at the
        ' top-left corner whatever size the control has.
        Dim penTopShadow As New Pen(ThemePalette.ThemeColor31(), 1)
        ' Draw top
        e.Graphics.DrawLine(penTopShadow, 0, 0, 15, 0)
        ' Draw right 
        e.Graphics.DrawLine(penTopShadow, 15, 1, 15, 15)
        ' Draw middle 
        e.Graphics.DrawLine(penTopShadow, 0, 7, 8, 7)
        ' Draw middle1
        e.Graphics.DrawLine(penTopShadow, 8, 8, 8, 15)

        Dim penTopShadow2 As New Pen(Color.FromArgb(50, ThemePalette.ThemeColor33()), 1)
        ' Draw topmost shadow line
        e.Graphics.DrawLine(penTopShadow2, 0, 1, 13, 1)
        ' Draw topmost shadow line1
        e.Graphics.DrawLine(penTopShadow2, 9, 6, 9, 15)

        Dim penTopShadow3 As New Pen(Color.FromArgb(75, ThemePalette.ThemeColor33()), 1)
        e.Graphics.DrawLine(penTopShadow3, 0, 2, 12, 2)
        e.Graphics.DrawLine(penTopShadow3, 10, 5, 10, 15)

        ' Shade r = 3 gives the worked case: alpha 100, row 3 from x 0 to 11, and column 11 from
        ' row 4 to 15.
        Dim penTopShadow4 As New Pen(Color.FromArgb(100, ThemePalette.ThemeColor33()), 1)
        e.Graphics.DrawLine(penTopShadow4, 0, 3, 11, 3)
        e.Graphics.DrawLine(penTopShadow4, 11, 4, 11, 15)

        Dim penTopShadow5 As New Pen(Color.FromArgb(175, ThemePalette.ThemeColor33()), 1)
        e.Graphics.DrawLine(penTopShadow5, 0, 4, 10, 4)
        e.Graphics.DrawLine(penTopShadow5, 12, 3, 12, 15)

        Dim penTopShadow6 As New Pen(Color.FromArgb(200, ThemePalette.ThemeColor33()), 1)
        e.Graphics.DrawLine(penTopShadow6, 0, 5, 9, 5)
        e.Graphics.DrawLine(penTopShadow6, 13, 2, 13, 15)

        Dim penTopShadow7 As New Pen(Color.FromArgb(225, ThemePalette.ThemeColor33()), 1)
        e.Graphics.DrawLine(penTopShadow7, 0, 6, 8, 6)
        e.Graphics.DrawLine(penTopShadow7, 14, 1, 14, 15)
        ' Every pen is disposed only after all the lines are drawn, because several lines share
        ' each pen.
        penTopShadow.Dispose()
        penTopShadow2.Dispose()
        penTopShadow3.Dispose()
        penTopShadow4.Dispose()
        penTopShadow5.Dispose()
        penTopShadow6.Dispose()
        penTopShadow7.Dispose()

    End Sub

    Protected Overrides Sub OnResize(ByVal e As System.EventArgs)
        ' Because the drawing is fixed-size, this repaint mainly clears any area uncovered by the
        ' resize.
        If (Me.Visible) Then
            Invalidate()
        End If
        MyBase.OnResize(e)
    End Sub

    Private Sub UserPreferenceChanged(ByVal sender As Object, ByVal e As Microsoft.Win32.UserPreferenceChangedEventArgs)
        ' A color preference change invalidates the client rectangle so that the theme colors are
        ' read again on the next paint.
        If (e.Category = [Microsoft].Win32.UserPreferenceCategory.Color) Then
            Me.Invalidate(Me.ClientRectangle, False)
        End If
    End Sub
#End Region

End Class
