Namespace Global.Common.ThemedControls

    ''' <summary>
    ''' A panel with a header band (icon and HeaderText) above a body, coloured by ThemeFormat.
    ''' Children go below the header through the panel's Padding.
    ''' </summary>
    Public Class XPTaskBox
        Inherits Panel

        ''' <summary>
        ''' Height in pixels of the header band. OnPaint uses it for the gradient rectangle, the top
        ''' of the body, the top of the border and the text rectangle, so changing it moves all four
        ''' together.
        ''' </summary>
        Private Const HeaderHeight As Integer = 36
        ''' <summary>
        ''' ThemeFormat returns this same instance, so callers edit its fields in place. Those edits
        ''' do not invalidate the control and appear on the next paint.
        ''' </summary>
        Private ReadOnly m_ThemeFormat As New XPTaskBoxThemeFormat()
        Private m_HeaderText As String = ""
        Private m_Icon As Icon

        Public Sub New()
            MyBase.New()
            ' Painting goes to an off-screen buffer first, which stops the gradient and body from
            ' flickering on repaint.
            Me.DoubleBuffered = True
            ' Resizing repaints the whole control, because the gradient and the border both span
            ' the full width and height.
            Me.ResizeRedraw = True
        End Sub

        Public Property HeaderText() As String
            Get
                Return m_HeaderText
            End Get
            Set(ByVal value As String)
                m_HeaderText = value
                ' Invalidate queues a repaint, so the new text shows on the next paint.
                Me.Invalidate()
            End Set
        End Property

        Public Property Icon() As Icon
            Get
                Return m_Icon
            End Get
            Set(ByVal value As Icon)
                m_Icon = value
                Me.Invalidate()
            End Set
        End Property

        ''' <summary>
        ''' Content visibility makes the designer serialize the theme object's contents, since this
        ''' property has no setter to assign.
        ''' </summary>
        <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)> _
        Public ReadOnly Property ThemeFormat() As XPTaskBoxThemeFormat
            Get
                Return m_ThemeFormat
            End Get
        End Property

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim t As XPTaskBoxThemeFormat = m_ThemeFormat
            ' Math.Max keeps each width and height at least 1, because LinearGradientBrush throws
            ' on a zero-width rectangle. For example, a box 20 high gives a body height of 20 - 36
            ' = -16, which is clamped to 1.
            Dim header As New Rectangle(0, 0, Math.Max(1, Me.Width), HeaderHeight)
            Dim body As New Rectangle(0, HeaderHeight, Math.Max(1, Me.Width), Math.Max(1, Me.Height - HeaderHeight))
            ' An angle of 0 runs the gradient from left to right, from LeftHeaderColor to
            ' RightHeaderColor.
            Using b As New Drawing2D.LinearGradientBrush(header, t.LeftHeaderColor, t.RightHeaderColor, 0.0F)
                e.Graphics.FillRectangle(b, header)
            End Using
            Using b As New SolidBrush(t.BodyColor)
                e.Graphics.FillRectangle(b, body)
            End Using
            Using p As New Pen(t.BorderColor)
                ' The border frames only the body. On a 200x100 box it starts at (0,36) and spans
                ' 199x63, and the -1 keeps the right and bottom edges inside the client area.
                e.Graphics.DrawRectangle(p, 0, HeaderHeight, Me.Width - 1, Me.Height - HeaderHeight - 1)
            End Using
            ' The text starts 4 px in, or at 38 when an icon is drawn. The icon starts at x=2 and
            ' is 32 wide, so it ends at 34 and leaves a 4 px gap.
            Dim x As Integer = 4
            If m_Icon IsNot Nothing Then
                e.Graphics.DrawIcon(m_Icon, New Rectangle(2, 2, 32, 32))
                x = 38
            End If
            ' A HeaderFont of Nothing falls back to the control's Font. The text is centred
            ' vertically in the header and ends in an ellipsis when it is wider than Width - x.
            TextRenderer.DrawText(e.Graphics, m_HeaderText, If(t.HeaderFont, Me.Font), _
                New Rectangle(x, 0, Math.Max(1, Me.Width - x), HeaderHeight), t.HeaderTextColor, _
                TextFormatFlags.VerticalCenter Or TextFormatFlags.Left Or TextFormatFlags.EndEllipsis)
        End Sub

    End Class

    ''' <summary>
    ''' The colours, fonts and chevron images of an XPTaskBox.
    ''' </summary>
    <System.ComponentModel.TypeConverter(GetType(System.ComponentModel.ExpandableObjectConverter))> _
    Public Class XPTaskBoxThemeFormat
        Public BodyColor As Color = SystemColors.Window
        Public BodyFont As Font
        Public BodyTextColor As Color = SystemColors.ControlText
        Public BorderColor As Color = SystemColors.ControlDark
        Public ChevronDown As Bitmap
        Public ChevronDownHighlight As Bitmap
        Public ChevronUp As Bitmap
        Public ChevronUpHighlight As Bitmap
        ''' <summary>
        ''' Nothing by default, which makes OnPaint use the control's own Font.
        ''' </summary>
        Public HeaderFont As Font
        Public HeaderTextColor As Color = SystemColors.ControlText
        Public HeaderTextHighlightColor As Color = SystemColors.HotTrack
        Public LeftHeaderColor As Color = SystemColors.Window
        Public RightHeaderColor As Color = SystemColors.Control
    End Class

End Namespace
