Namespace Global.Common

    ''' <summary>
    ''' A horizontal rule across the control's middle, in the colour given to SetLineColor.
    ''' </summary>
    Public Class SeparatorLine
        Inherits Control

        Private m_LineColor As Color = SystemColors.ControlDark

        Public Sub New()
            MyBase.New()
            ' ResizeRedraw repaints the whole control on each resize, so the line stays in the
            ' middle and spans the new width.
            Me.SetStyle(ControlStyles.SupportsTransparentBackColor Or ControlStyles.ResizeRedraw, True)
            Me.SetStyle(ControlStyles.Selectable, False)
        End Sub

        Public Sub SetLineColor(ByVal color As Color)
            m_LineColor = color
            Me.Invalidate()
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            ' Integer division puts the line on the lower of the two middle rows when the height
            ' is even: a 10-pixel control draws at y = 5.
            Dim y As Integer = Me.Height \ 2
            Using p As New Pen(m_LineColor)
                e.Graphics.DrawLine(p, 0, y, Me.Width, y)
            End Using
        End Sub

    End Class

End Namespace
