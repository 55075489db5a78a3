' Draws a fixed 16-by-16 downward arrow at the control's top-left corner. When enabled it adds a
' translucent drop shadow, a whitish center highlight, fading bevel lines and a light outline;
' when disabled it uses a flat diagonal blend and a border. CreateArrowPath builds the paths,
' region, pens and brushes into fields, disposing the previous set first, and OnPaint only reads
' them. They are built in the constructor, and again on each size change once Load has attached
' the handler.
Partial Friend NotInheritable Class ArrowIndicator

    Private _arrowBoxColor As Color = SystemColors.ControlLightLight
    Private _boxColor As Color = SystemColors.ControlLight
    Private _borderColor As Color = Color.LightGray
    Private _pnlTopRightPen As Pen
    Private _pnlBottomLeftPen As Pen
    ''' <summary>
    ''' Width of both outline pens. It must be set before CreateArrowPath runs, because the pens are
    ''' created from it.
    ''' </summary>
    Private _penWidth As Single
    Private _arrangeDirection As ArrangeDirection
    Private _disableLinearGradientBrush As Drawing2D.LinearGradientBrush
    Private _arrowPath As Drawing2D.GraphicsPath
    Private _gradientBrush As Drawing2D.PathGradientBrush
    Private _smoothingMode As Drawing2D.SmoothingMode
    Private _gradientBrush2 As Drawing2D.PathGradientBrush
    Private _shadowLoopPath As Drawing2D.GraphicsPath
    Private _shadowLoopRegion As Region

    Public Sub New()
        InitializeComponent()
        _penWidth = 1.0F
        CreateArrowPath()
        _smoothingMode = Drawing2D.SmoothingMode.AntiAlias
    End Sub

    Private Function CreateArrowPath(ByVal r As Rectangle, ByVal direction As ArrangeDirection) As Drawing2D.GraphicsPath
        ' Rectangle.IsEmpty is True only when position and size are all zero. A zero-sized client
        ' rectangle at 0,0 yields Nothing, while the shadow rectangle at 3,3 still gets a path.
        If Not r.IsEmpty Then
            ' Only the top-left corner is used and every offset is a fixed pixel count, so the
            ' arrow keeps the same size whatever the control's size.
            Dim x As Integer = r.Left
            Dim y As Integer = r.Top
            Dim path As New Drawing2D.GraphicsPath()
            path.StartFigure()
            ' Each AddLine is joined to the previous segment's end, so together they form one
            ' outline. The shaft runs from x+5 to x+10 down to y+6, the wings reach x and x+15
            ' over rows y+6 to y+8, and the point lies near x+7.5 at y+15; the zero-length lines
            ' only add vertices.
            path.AddLine(x + 5, y, x + 10, y)
            path.AddLine(x + 10, y + 1, x + 10, y + 6)
            path.AddLine(x + 11, y + 6, x + 15, y + 6)
            path.AddLine(x + 15, y + 7, x + 15, y + 7)
            path.AddLine(x + 15, y + 8, x + 8, y + 15)
            path.AddLine(x + 7, y + 15, x, y + 8)
            path.AddLine(x, y + 7, x, y + 7)
            path.AddLine(x, y + 6, x + 5, y + 6)
            path.AddLine(x + 5, y + 5, x + 5, y + 1)
            path.CloseFigure()
            Return path
        End If
        Return Nothing
    End Function

    Private Shared Sub DisposeIfSet(ByVal item As IDisposable)
        If item IsNot Nothing Then item.Dispose()
    End Sub

    Private Sub DisposeDrawingObjects()
        DisposeIfSet(_arrowPath)
        DisposeIfSet(_shadowLoopPath)
        DisposeIfSet(_shadowLoopRegion)
        DisposeIfSet(_gradientBrush)
        DisposeIfSet(_pnlTopRightPen)
        DisposeIfSet(_pnlBottomLeftPen)
        DisposeIfSet(_disableLinearGradientBrush)
        DisposeIfSet(_gradientBrush2)
    End Sub

    Private Sub CreateArrowPath()
        ' Releasing the old GDI objects first keeps each rebuild from leaking them.
        DisposeDrawingObjects()
        _arrowPath = CreateArrowPath(ClientRectangle, ArrangeDirection.Down)

        ' The same arrow shifted 3 pixels right and down. XOR with the arrow keeps only the areas
        ' covered by exactly one of the two, and OnPaint fills these as the shadow.
        _shadowLoopPath = CreateArrowPath( _
            New Rectangle(3, 3, _
                ClientRectangle.Width, ClientRectangle.Height), ArrangeDirection.Down)
        _shadowLoopRegion = New Region(_shadowLoopPath)
        _shadowLoopRegion.Xor(_arrowPath)

        _gradientBrush = New Drawing2D.PathGradientBrush(_shadowLoopPath)
        _gradientBrush.CenterColor = _
            Color.FromArgb(100, Color.Black)
        _gradientBrush.SurroundColors = _
            New Color() {Color.FromArgb(15, Color.Black)}
        ' CenterPoint is in control coordinates, so the darkest shadow tone sits at the top-left
        ' and fades toward the shadow's outline.
        _gradientBrush.CenterPoint = New PointF(0, 0)

        _pnlTopRightPen = New Pen(Color.FromArgb(100, _
        SystemColors.ControlLightLight), _penWidth)
        _pnlBottomLeftPen = New Pen(SystemColors.InactiveBorder, _penWidth)

        _disableLinearGradientBrush = _
           New Drawing2D.LinearGradientBrush( _
               ClientRectangle, _
               SystemColors.ControlLight, _
               SystemColors.ControlLightLight, 225.0F, True)
        _disableLinearGradientBrush.SetSigmaBellShape(1.0F, 1.0F)

        _gradientBrush2 = New Drawing2D.PathGradientBrush(_arrowPath)
        _gradientBrush2.CenterColor = _
            Color.FromArgb(150, 255, 255, 255)
        _gradientBrush2.SurroundColors = _
            New Color() {Color.FromArgb(15, Color.Black)}
        ' The highlight centers inside the shaft and fades to nearly transparent black at the
        ' arrow's edges.
        _gradientBrush2.CenterPoint = New PointF(5, 5)
    End Sub

    Protected Overrides Sub OnPaint(ByVal pe As System.Windows.Forms.PaintEventArgs)
        pe.Graphics.SmoothingMode = _smoothingMode
        If Enabled Then
            pe.Graphics.FillRegion(_gradientBrush, _shadowLoopRegion)
            pe.Graphics.FillPath(_gradientBrush2, _arrowPath)
            ' Three light-gray pens at alpha 200, 150 and 100 draw inner bevels. Vertical lines
            ' sit at x 6 to 8 and horizontal lines at y 7 to 9, each one pixel further in and
            ' dimmer.
            Using p200 As New Pen(Color.FromArgb(200, Color.LightGray)), _
                  p150 As New Pen(Color.FromArgb(150, Color.LightGray)), _
                  p100 As New Pen(Color.FromArgb(100, Color.LightGray))
                pe.Graphics.DrawLine(p200, 6, 1, 6, 7)
                pe.Graphics.DrawLine(p150, 7, 1, 7, 8)
                pe.Graphics.DrawLine(p100, 8, 1, 8, 9)
                pe.Graphics.DrawLine(p200, 1, 7, 5, 7)
                pe.Graphics.DrawLine(p150, 1, 8, 6, 8)
                pe.Graphics.DrawLine(p100, 2, 9, 7, 9)
            End Using
            pe.Graphics.DrawPath(_pnlTopRightPen, _arrowPath)
        Else
            ' The disabled state skips the shadow and the bevels.
            pe.Graphics.FillPath(_disableLinearGradientBrush, _arrowPath)
            pe.Graphics.DrawPath(_pnlBottomLeftPen, _arrowPath)
        End If
    End Sub

    Private Sub ArrowIndicator_SizeChanged(ByVal sender As Object, ByVal e As EventArgs)
        ' The paths depend on ClientRectangle, so they are rebuilt before the repaint is
        ' requested.
        CreateArrowPath()
        Invalidate()
        MyBase.OnResize(e)
    End Sub

    Public Function GetDirection() As ArrangeDirection
        Return _arrangeDirection
    End Function

    Public Sub SetDirection(ByVal value As ArrangeDirection)
        _arrangeDirection = value
        Invalidate()
    End Sub

    Public Function GetSmoothingMode() As Drawing2D.SmoothingMode
        Return _smoothingMode
    End Function

    Public Sub SetSmoothingMode(ByVal value As Drawing2D.SmoothingMode)
        _smoothingMode = value
    End Sub

    Private Sub ArrowIndicator_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The handler is attached only when Load fires, so earlier size changes keep the paths
        ' built in the constructor.
        AddHandler SizeChanged, New EventHandler(AddressOf ArrowIndicator_SizeChanged)
    End Sub
End Class
