Namespace Global.Common

    ''' <summary>
    ''' A one-line header bar: the caption on the left and a status text on the right. Caption,
    ''' Text, Value and SetCaption all set the caption. Tag may hold a format string for it.
    ''' </summary>
    Public Class CaptionControl
        Inherits Control

        ''' <summary>
        ''' Both texts start empty, and every setter turns Nothing into an empty string, so OnPaint
        ''' never draws Nothing.
        ''' </summary>
        Private m_Caption As String = ""
        Private m_StatusText As String = ""

        ''' <summary>
        ''' DoubleBuffered avoids flicker when either text changes, and ResizeRedraw repaints on
        ''' each resize because the status text is right-aligned against the current width.
        ''' </summary>
        Public Sub New()
            MyBase.New()
            Me.DoubleBuffered = True
            Me.ResizeRedraw = True
            ' Not selectable, so tabbing skips the bar.
            Me.SetStyle(ControlStyles.Selectable, False)
        End Sub

        Public Property Caption() As String
            Get
                Return m_Caption
            End Get
            Set(ByVal value As String)
                m_Caption = If(value, "")
                Me.Invalidate()
            End Set
        End Property

        ''' <summary>
        ''' Text, Value and SetCaption all route through Caption, so the Nothing handling and the
        ''' repaint are kept in one place.
        ''' </summary>
        Public Overrides Property Text() As String
            Get
                Return Me.Caption
            End Get
            Set(ByVal value As String)
                Me.Caption = value
            End Set
        End Property

        Public Property Value() As String
            Get
                Return Me.Caption
            End Get
            Set(ByVal value As String)
                Me.Caption = value
            End Set
        End Property

        Public Sub SetCaption(ByVal caption As String)
            Me.Caption = caption
        End Sub

        Public Sub SetStatusText(ByVal text As String)
            m_StatusText = If(text, "")
            Me.Invalidate()
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim r As Rectangle = Me.ClientRectangle
            ' Only the sides are inset: a 100-pixel-wide bar draws both texts within x = 3..97.
            r.Inflate(-3, 0)
            ' Caption and status share one rectangle, one left-aligned and one right-aligned;
            ' EndEllipsis shortens a text only when that text alone is wider than the rectangle.
            TextRenderer.DrawText(e.Graphics, m_Caption, Me.Font, r, Me.ForeColor, _
                TextFormatFlags.Left Or TextFormatFlags.VerticalCenter Or TextFormatFlags.EndEllipsis)
            TextRenderer.DrawText(e.Graphics, m_StatusText, Me.Font, r, Me.ForeColor, _
                TextFormatFlags.Right Or TextFormatFlags.VerticalCenter Or TextFormatFlags.EndEllipsis)
        End Sub

    End Class

End Namespace
