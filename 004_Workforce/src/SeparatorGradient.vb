' Paints a separator band eight pixels high across the full width of the control. Rows 0 and 7 are
' solid lines in ThemeColor31. Rows 1 to 6 use ThemeColor33 with alpha rising 50, 75, 100, 175,
' 200, 225, so the shading grows darker toward the bottom edge. A resize repaints the band when
' the control is visible, and a color preference change invalidates the client area.
Imports System.ComponentModel

Friend NotInheritable Class SeparatorGradient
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
        ' Each pen is created for this paint only and disposed after the last line is drawn.
        Dim penRight As New Pen(ThemePalette.ThemeColor31(), 1)
        e.Graphics.DrawLine(penRight, 0, 0, Me.ClientRectangle.Right, 0)

        e.Graphics.DrawLine(penRight, 0, 7, Me.ClientRectangle.Right, 7)


        Dim penRight1 As New Pen(Color.FromArgb(50, ThemePalette.ThemeColor33()), 1)
        ' Draw topmost shadow line
        e.Graphics.DrawLine(penRight1, 0, 1, Me.ClientRectangle.Right, 1)

        Dim penRight2 As New Pen(Color.FromArgb(75, ThemePalette.ThemeColor33()), 1)
        e.Graphics.DrawLine(penRight2, 0, 2, Me.ClientRectangle.Right, 2)

        Dim penRight3 As New Pen(Color.FromArgb(100, ThemePalette.ThemeColor33()), 1)
        e.Graphics.DrawLine(penRight3, 0, 3, Me.ClientRectangle.Right, 3)

        Dim penRight4 As New Pen(Color.FromArgb(175, ThemePalette.ThemeColor33()), 1)
        e.Graphics.DrawLine(penRight4, 0, 4, Me.ClientRectangle.Right, 4)

        Dim penRight5 As New Pen(Color.FromArgb(200, ThemePalette.ThemeColor33()), 1)
        e.Graphics.DrawLine(penRight5, 0, 5, Me.ClientRectangle.Right, 5)

        Dim penRight6 As New Pen(Color.FromArgb(225, ThemePalette.ThemeColor33()), 1)
        e.Graphics.DrawLine(penRight6, 0, 6, Me.ClientRectangle.Right, 6)
        penRight.Dispose()
        penRight1.Dispose()
        penRight2.Dispose()
        penRight3.Dispose()
        penRight4.Dispose()
        penRight5.Dispose()
        penRight6.Dispose()

    End Sub

    Protected Overrides Sub OnResize(ByVal e As System.EventArgs)
        ' A hidden control skips the invalidation, and it still gets its normal paint once it is
        ' shown.
        If (Me.Visible) Then
            Invalidate()
        End If
        MyBase.OnResize(e)
    End Sub

    Private Sub UserPreferenceChanged(ByVal sender As Object, ByVal e As Microsoft.Win32.UserPreferenceChangedEventArgs)
        ' Only color changes affect the theme-based pens, so other preference categories cause no
        ' repaint.
        If (e.Category = [Microsoft].Win32.UserPreferenceCategory.Color) Then
            Me.Invalidate(Me.ClientRectangle, False)
        End If
    End Sub
#End Region

End Class
