' Draws a button with an image near the top and a centered caption in the lower half, painting
' everything itself. Mouse down, up, enter and leave set two flags and repaint. OnPaintBackground
' reads those flags to choose a pressed, hover or idle gradient face, and OnPaint draws the image
' and caption on top. Colors come from the theme's known colors when ThemePalette reports a theme
' name, and from system colors otherwise. Every handler does nothing while the control is hidden,
' so no Click or mouse events are raised then.
<System.ComponentModel.DefaultEvent("Click")> _
Partial Friend NotInheritable Class ImageTextButton

    Private _buttonText As String
    Private _image As Image = Resources2.GetBitmap38()
    ''' <summary>
    ''' X shifts the image from its horizontally centered position; Y is its absolute top offset.
    ''' </summary>
    Private _imageTopLeftAdjustment As Point
    ''' <summary>
    ''' Pressed takes precedence over hover when the face is chosen. Both flags change only while
    ''' the control is visible.
    ''' </summary>
    Private _isMouseDown As Boolean = False
    Private _isMouseOver As Boolean = False
    Private _quickTip As String

    Public Sub New()
        InitializeComponent()
    End Sub

    Protected Overrides Sub OnClick(ByVal e As System.EventArgs)
        If Me.Visible Then
            ' Clearing the pressed flag here as well drops the pressed face whenever Click is
            ' raised, not only on mouse-up.
            _isMouseDown = False
            Me.Invalidate()
            MyBase.OnClick(e)
        End If
    End Sub

    Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)
        MyBase.OnLoad(e)
        ' This runs after loading, so the 11-pixel bold Tahoma replaces any font set in the
        ' designer.
        Me.Font = New System.Drawing.Font("Tahoma", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel)
    End Sub

    Protected Overrides Sub OnMouseDown(ByVal e As System.Windows.Forms.MouseEventArgs)
        If Me.Visible Then
            _isMouseDown = True
            ' False limits the repaint to this control's own surface and leaves child controls
            ' alone.
            Me.Invalidate(Me.ClientRectangle, False)
            MyBase.OnMouseDown(e)
        End If
    End Sub

    Protected Overrides Sub OnMouseEnter(ByVal e As System.EventArgs)
        If Me.Visible Then
            _isMouseOver = True
            Me.Invalidate(Me.ClientRectangle, False)
            MyBase.OnMouseEnter(e)
        End If
    End Sub

    Protected Overrides Sub OnMouseLeave(ByVal e As System.EventArgs)
        If Me.Visible Then
            _isMouseOver = False
            Me.Invalidate(Me.ClientRectangle, False)
            MyBase.OnMouseLeave(e)
        End If
    End Sub

    Protected Overrides Sub OnMouseUp(ByVal e As System.Windows.Forms.MouseEventArgs)
        If Me.Visible Then
            _isMouseDown = False
            Me.Invalidate(Me.ClientRectangle, False)
            MyBase.OnMouseUp(e)
        End If
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        If Me.Visible Then
            Dim localhalfwidth As Integer
            If Not GetImage() Is Nothing Then
                ' Centers the image, then adds the X adjustment and subtracts 2. Width 80, image
                ' 32 and X 0 give (80 - 32) / 2 - 2 = 22. CInt rounds halves to even, so width 81
                ' gives 24.5 - 2 = 22.5, which rounds to 22.
                localhalfwidth = CInt(((ClientRectangle.Width - GetImage().Width) / 2) + _imageTopLeftAdjustment.X - 2)
                Dim loc As New Rectangle(localhalfwidth, _imageTopLeftAdjustment.Y, GetImage().Width, GetImage().Height)

                If Enabled Then
                    e.Graphics.DrawImage(_image, loc)
                Else
                    ' A greyed copy is drawn at the same top-left corner while disabled.
                    ControlPaint.DrawImageDisabled(e.Graphics, _image, loc.X, loc.Y, Color.Transparent)
                End If
            End If

            Dim r As Rectangle
            Dim sf As StringFormat
            Dim textcolor As Color
            Dim fontbrush As SolidBrush
            e.Graphics.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAlias
            If Not _buttonText Is Nothing AndAlso _buttonText.Length > 0 Then
                Dim l As Single = 0
                r = ClientRectangle
                ' The text box is the lower half of the control, starting 2 pixels below the
                ' middle, 4 pixels narrower and 4 shorter. An 80 by 60 button gives top 32, width
                ' 76 and height 26.
                Dim t As New RectangleF(l, CSng((r.Height / 2) + 2), ClientRectangle.Width - 4, CSng((ClientRectangle.Height / 2) - 4))
                e.Graphics.TextContrast = 1
                ' A copy of the typographic format, centered both ways inside that box and
                ' disposed after drawing.
                sf = New StringFormat(StringFormat.GenericTypographic)
                sf.Alignment = StringAlignment.Center
                sf.LineAlignment = StringAlignment.Center

                textcolor = Color.Empty

                ' Enabled text uses the theme color when a theme name exists and MenuText
                ' otherwise; disabled text uses GrayText.
                If Enabled Then
                    If Not ThemePalette.GetThemeName() Is Nothing Then
                        textcolor = ThemePalette.ThemeColor06()
                    Else
                        textcolor = SystemColors.MenuText
                    End If
                Else
                    textcolor = SystemColors.GrayText
                End If
                fontbrush = New SolidBrush(textcolor)
                e.Graphics.DrawString(_buttonText, Me.Font, fontbrush, t, sf)
                fontbrush.Dispose()
                sf.Dispose()
            End If
        End If
    End Sub

    Protected Overrides Sub OnPaintBackground(ByVal e As System.Windows.Forms.PaintEventArgs)
        MyBase.OnPaintBackground(e)

        e.Graphics.SmoothingMode = Drawing2D.SmoothingMode.HighQuality

        ' With a theme active, a soft halo is painted first. It is a rounded shape offset 4 pixels
        ' right and down, fading from ThemeColor33 at its center to alpha 30 at its edge.
        If Not ThemePalette.GetThemeName() Is Nothing Then
            Dim gp As Drawing2D.GraphicsPath

            gp = CreateRoundRectangle(New RectangleF(4, 4, _
                ClientRectangle.Width - 4, _
                ClientRectangle.Height - 4))

            Dim gb As New Drawing2D.PathGradientBrush(gp)
            gb.CenterColor = ThemePalette.ThemeColor33()
            gb.SurroundColors = New Color() {Color.FromArgb(30, ThemePalette.ThemeColor33())}
            e.Graphics.FillPath(gb, gp)
            gb.Dispose()
            gp.Dispose()
        End If

        Dim c1 As Color = Color.Empty
        Dim c2 As Color = Color.Empty
        ' The face is 4 pixels smaller than the client area, so the halo shows along the right and
        ' bottom. On an 80 by 60 button the face spans 0 to 75 by 0 to 55, and the halo spans 4 to
        ' 79 by 4 to 59. The same path is reused for the border and disposed at the end.
        Dim gp1 As Drawing2D.GraphicsPath = CreateRoundRectangle(New Rectangle(0, 0, ClientRectangle.Width - 4, ClientRectangle.Height - 4))

        ' Themed pressed faces blend dark to light from top to bottom, and hover faces blend light
        ' to dark. Without a theme, both states use one flat color because c1 and c2 are equal.
        If _isMouseDown Then

            If Not ThemePalette.GetThemeName() Is Nothing Then
                c1 = ThemePalette.GetColorSource().FromKnownColor(ThemeColorSource.KnownColors.msocbvcrOLKWBPressedButtonDark)
                c2 = ThemePalette.GetColorSource().FromKnownColor(ThemeColorSource.KnownColors.msocbvcrOLKWBPressedButtonLight)
            Else
                c1 = ThemePalette.ThemeColor10()
                c2 = ThemePalette.ThemeColor10()
            End If

            Dim linearbrush1 As New Drawing2D.LinearGradientBrush(ClientRectangle, c1, c2, Drawing2D.LinearGradientMode.Vertical)
            e.Graphics.FillPath(linearbrush1, gp1)
            linearbrush1.Dispose()
        ElseIf _isMouseOver Then
            If Not ThemePalette.GetThemeName() Is Nothing Then
                c1 = ThemePalette.GetColorSource().FromKnownColor(ThemeColorSource.KnownColors.msocbvcrOLKWBHoverButtonLight)
                c2 = ThemePalette.GetColorSource().FromKnownColor(ThemeColorSource.KnownColors.msocbvcrOLKWBHoverButtonDark)
            Else
                c1 = ThemePalette.ThemeColor16()
                c2 = ThemePalette.ThemeColor16()
            End If

            Dim mouseoverbrush As New Drawing2D.LinearGradientBrush(ClientRectangle, c1, c2, Drawing2D.LinearGradientMode.Vertical)
            e.Graphics.FillPath(mouseoverbrush, gp1)
            mouseoverbrush.Dispose()
        Else
            ' Idle faces blend diagonally from the top-left to the bottom-right corner. A disabled
            ' idle button uses the ControlLight pair whether or not a theme is active.
            If Enabled Then
                If Not ThemePalette.GetThemeName() Is Nothing Then
                    c1 = ThemePalette.GetColorSource().FromKnownColor(ThemeColorSource.KnownColors.msocbvcrOLKWBButtonDark)
                    c2 = ThemePalette.GetColorSource().FromKnownColor(ThemeColorSource.KnownColors.msocbvcrOLKWBButtonLight)
                Else
                    c1 = SystemColors.Control
                    c2 = SystemColors.Window
                End If
            Else
                c1 = SystemColors.ControlLight
                c2 = SystemColors.ControlLightLight
            End If
            Dim linearbrush1 As New Drawing2D.LinearGradientBrush(New Point(0, 0), New Point(ClientRectangle.Width, ClientRectangle.Height), c1, c2)
            e.Graphics.FillPath(linearbrush1, gp1)
            linearbrush1.Dispose()
        End If

        ' A border is drawn only when no theme is active.
        If ThemePalette.GetThemeName() Is Nothing Then

            Dim p As New Pen(ThemePalette.ThemeColor29(), 1.0F)
            e.Graphics.DrawPath(p, gp1)
            p.Dispose()
        End If
        gp1.Dispose()
    End Sub

    Protected Overrides Sub OnResize(ByVal e As System.EventArgs)
        ' Face, halo and text positions all depend on the client size, so a visible resize
        ' repaints.
        If Me.Visible Then
            Invalidate()
        End If
        MyBase.OnResize(e)
    End Sub

    ''' <summary>
    ''' Builds a rounded rectangle whose corners step inward over 5 pixels with short segments. The
    ''' right and bottom edges sit at Right - 1 and Bottom - 1, which keeps the outline inside the
    ''' area. Returns Nothing when the width or height is zero or negative.
    ''' </summary>
    Private Function CreateRoundRectangle(ByVal r As RectangleF) _
    As Drawing2D.GraphicsPath

        If Not r.IsEmpty Then
            'Set up path
            Dim p = New Drawing2D.GraphicsPath
            p.StartFigure()
            p.AddLine(r.Left + 5, r.Top, r.Right - 1 - 5, r.Top)
            p.AddLine(r.Right - 1 - 4, r.Top + 1, r.Right - 1 - 3, r.Top + 1)
            p.AddLine(r.Right - 1 - 2, r.Top + 2, r.Right - 1 - 2, r.Top + 2)
            p.AddLine(r.Right - 1 - 1, r.Top + 3, r.Right - 1 - 1, r.Top + 4)
            p.AddLine(r.Right - 1, r.Top + 5, r.Right - 1, r.Bottom - 1 - 5)
            p.AddLine(r.Right - 1 - 1, r.Bottom - 1 - 4, r.Right - 1 - 1, r.Bottom - 1 - 3)
            p.AddLine(r.Right - 1 - 2, r.Bottom - 1 - 2, r.Right - 1 - 2, r.Bottom - 1 - 2)
            p.AddLine(r.Right - 1 - 3, r.Bottom - 1 - 1, r.Right - 1 - 4, r.Bottom - 1 - 1)
            p.AddLine(r.Right - 1 - 5, r.Bottom - 1, r.Left + 5, r.Bottom - 1)
            p.AddLine(r.Left + 4, r.Bottom - 1 - 1, r.Left + 3, r.Bottom - 1 - 1)
            p.AddLine(r.Left + 2, r.Bottom - 1 - 2, r.Left + 2, r.Bottom - 1 - 2)
            p.AddLine(r.Left + 1, r.Bottom - 1 - 3, r.Left + 1, r.Bottom - 1 - 4)
            p.AddLine(r.Left, r.Bottom - 1 - 5, r.Left, r.Top + 5)
            p.AddLine(r.Left + 1, r.Top + 4, r.Left + 1, r.Top + 3)
            p.AddLine(r.Left + 2, r.Top + 2, r.Left + 2, r.Top + 2)
            p.AddLine(r.Left + 3, r.Top + 1, r.Left + 4, r.Top + 1)
            p.CloseFigure()
            Return p
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' Read access pairing with the write-only ButtonText property below.
    ''' </summary>
    Public Function GetButtonText() As String
        Return _buttonText
    End Function

    <System.ComponentModel.Browsable(True), System.ComponentModel.Localizable(True), System.ComponentModel.Category("Appearance")> _
    Public WriteOnly Property ButtonText() As String
        Set(ByVal value As String)
            _buttonText = value
            ' True also invalidates child controls.
            Invalidate(True)
        End Set
    End Property

    Public Overloads Function GetImage() As Image
        If Not _image Is Nothing Then
            Return _image
        End If
        Return Nothing
    End Function

    <System.ComponentModel.Localizable(True), System.ComponentModel.Category("Appearance"), System.ComponentModel.Browsable(True)> _
    Public WriteOnly Property Image() As Image
        Set(ByVal value As Image)
            _image = value
            Invalidate(True)
        End Set
    End Property

    Public Function GetImageTopLeftAdjustment() As Point
        Return _imageTopLeftAdjustment
    End Function

    <System.ComponentModel.Localizable(True), System.ComponentModel.Browsable(True), System.ComponentModel.Category("Appearance")> _
    Public WriteOnly Property ImageTopLeftAdjustment() As Point
        Set(ByVal value As Point)
            _imageTopLeftAdjustment = value
            Invalidate()
        End Set
    End Property

    Public Function GetQuickTip() As String
        Return _quickTip
    End Function

    <System.ComponentModel.Localizable(True), System.ComponentModel.Category("Appearance"), System.ComponentModel.Browsable(True)> _
    Public WriteOnly Property QuickTip() As String
        Set(ByVal value As String)
            ' The value is only stored and returned by GetQuickTip; setting it triggers no
            ' repaint.
            _quickTip = value
        End Set
    End Property
End Class
