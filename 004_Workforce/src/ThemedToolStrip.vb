' A top-docked ToolStrip with a hidden grip and a fixed height whose font, text colour and
' gradient background follow its style, Header or any other value. It installs one private
' ToolStripProfessionalRenderer, paints the background from that renderer's colour table, and
' reinstates it whenever another professional renderer is assigned. ApplyStyle recomputes font and
' height at construction, on SetStyle and on each system user-preference change.
Imports System.Drawing.Drawing2D
Imports Microsoft.Win32

Friend NotInheritable Class ThemedToolStrip
    Inherits ToolStrip

    Private _style As ToolbarStyle
    Private _renderer As ToolStripProfessionalRenderer

    Public Sub New()
        MyBase.New()
        Dock = DockStyle.Top
        GripStyle = ToolStripGripStyle.Hidden
        ' AutoSize off, so the Height set in ApplyStyle is kept.
        AutoSize = False
        UpdateRenderer()
        ' SystemEvents is static and holds this handler, so Dispose must remove it or the strip
        ' stays referenced after disposal.
        AddHandler SystemEvents.UserPreferenceChanged, AddressOf OnUserPreferenceChanged
        ApplyStyle()
    End Sub

    Private Sub OnUserPreferenceChanged(ByVal sender As Object, ByVal e As UserPreferenceChangedEventArgs)
        ApplyStyle()
    End Sub

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            RemoveHandler SystemEvents.UserPreferenceChanged, AddressOf OnUserPreferenceChanged
        End If
        MyBase.Dispose(disposing)
    End Sub

    Protected Overrides Sub OnRendererChanged(ByVal e As EventArgs)
        MyBase.OnRendererChanged(e)
        ' Assigning Renderer inside UpdateRenderer raises this again, but the identity check there
        ' ends that second pass.
        UpdateRenderer()
    End Sub

    Private Sub Renderer_RenderToolStripBackground(ByVal sender As Object, ByVal e As ToolStripRenderEventArgs)
        If TypeOf Renderer Is ToolStripProfessionalRenderer Then
            Dim startColor, endColor As Color
            Dim bounds As Rectangle
            Dim professional As ToolStripProfessionalRenderer = CType(Renderer, ToolStripProfessionalRenderer)
            If _style = ToolbarStyle.Header Then
                startColor = professional.ColorTable.OverflowButtonGradientMiddle
                endColor = professional.ColorTable.OverflowButtonGradientEnd
            Else
                startColor = professional.ColorTable.MenuStripGradientEnd
                endColor = professional.ColorTable.MenuStripGradientBegin
            End If
            bounds = New Rectangle(Point.Empty, e.ToolStrip.Size)
            ' A LinearGradientBrush cannot be built on an empty rectangle, so a zero-size strip
            ' paints nothing.
            If bounds.Width > 0 AndAlso bounds.Height > 0 Then
                Dim gradient As Brush = New LinearGradientBrush(bounds, startColor, endColor, LinearGradientMode.Vertical)
                e.Graphics.FillRectangle(gradient, bounds)
                gradient.Dispose()
            End If
        End If
    End Sub

    Private Sub ApplyStyle()
        Dim menuFont As Font = SystemFonts.MenuFont
        If _style = ToolbarStyle.Header Then
            ' Header: bold, 3.75 points above the system menu font (9 pt becomes 12.75 pt), with
            ' white text; otherwise the menu font itself with black text.
            Font = New Font(StringTable.GetString(-2086210548), menuFont.SizeInPoints + 3.75F, FontStyle.Bold)
            Me.ForeColor = Color.White
        Else
            Font = menuFont
            Me.ForeColor = Color.Black
        End If
        ' Measures one line of text in the chosen font; the strip height is that plus 6 pixels,
        ' e.g. 20 gives 26.
        Dim measureLabel As New ToolStripLabel()
        measureLabel.Font = Font
        measureLabel.Text = StringTable.GetString(-2086219489)
        Dim preferred As System.Drawing.Size = measureLabel.GetPreferredSize(System.Drawing.Size.Empty)
        Me.Height = preferred.Height + 6
    End Sub

    Private Sub UpdateRenderer()
        If TypeOf Renderer Is ToolStripProfessionalRenderer AndAlso Renderer IsNot _renderer Then
            ' Created once and reused, so the background handler is attached only once.
            If _renderer Is Nothing Then
                _renderer = New ToolStripProfessionalRenderer()
                _renderer.RoundedEdges = False
                AddHandler _renderer.RenderToolStripBackground, AddressOf Renderer_RenderToolStripBackground
            End If
            Renderer = _renderer
        End If
    End Sub

    Public ReadOnly Property Style() As ToolbarStyle
        Get
            Return _style
        End Get
    End Property

    Public Sub SetStyle(ByVal value As ToolbarStyle)
        If _style <> value Then
            _style = value
            ApplyStyle()
        End If
    End Sub

End Class
