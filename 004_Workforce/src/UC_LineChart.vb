Imports System.Drawing.Drawing2D

''' <summary>
''' A line of dated amounts over a date scale, with a title, a Y range and axis titles.
''' </summary>
Friend NotInheritable Class UC_LineChart
    Inherits UserControl

#Region "Members"
    Private mTitle As TextAppearance
    Private mXAxis As ExtendedStyle
    Private mYAxis As RangeContainer
    Private mPlot As AppearanceSettings
    Private mGrid As ControlStyleSettings
    Private mLegend As ShapeBorder
    Private mGradient As Global.BackgroundImageLayout = Global.BackgroundImageLayout.NoGradient
#End Region

#Region "Construction"
    Public Sub New()
        Me.DoubleBuffered = True
        Me.ResizeRedraw = True
        Me.BackColor = Color.White
        mTitle = New TextAppearance(Me)
        mXAxis = New ExtendedStyle(Me)
        mYAxis = New RangeContainer(Me)
        mPlot = New AppearanceSettings(Me)
        mGrid = New ControlStyleSettings(Me)
        mLegend = New ShapeBorder(Me)
    End Sub
#End Region

#Region "Properties"
    Public Function GetTitle() As TextAppearance
        Return mTitle
    End Function

    Public Function GetXAxis() As ExtendedStyle
        Return mXAxis
    End Function

    Public Function GetYAxis() As RangeContainer
        Return mYAxis
    End Function

    Public Function GetPlotColor() As AppearanceSettings
        Return mPlot
    End Function

    Public Function GetGridColor() As ControlStyleSettings
        Return mGrid
    End Function

    Public Function GetLegendColor() As ShapeBorder
        Return mLegend
    End Function

    Public Sub SetBackColor(ByVal value As Color)
        Me.BackColor = value
    End Sub

    Public Sub SetBackGradientType(ByVal value As Global.BackgroundImageLayout)
        mGradient = value
        Me.Invalidate()
    End Sub
#End Region

#Region "Painting"
    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        MyBase.OnPaint(e)
        Dim g As Graphics = e.Graphics
        g.SmoothingMode = SmoothingMode.AntiAlias
        Dim textBrush As New SolidBrush(Me.ForeColor)
        Dim center As New StringFormat()
        center.Alignment = StringAlignment.Center

        ' Title on top, X title below, Y title turned along the left edge; the plot fills the rest.
        g.DrawString(mTitle.GetText(), mTitle.GetFont(), textBrush, New RectangleF(0, 4, Width, 20), center)
        ' The plot leaves 60 pixels on the left for the Y labels, 30 on top for the title, 20 on
        ' the right and 50 at the bottom for month names and the X title. A 400 by 300 control
        ' gives a plot at (60, 30) that is 320 by 220.
        Dim plot As New Rectangle(60, 30, Width - 80, Height - 80)
        ' A control of 80 pixels or less in either direction shows only the title. The brush and
        ' format are disposed here because the disposals at the end are skipped.
        If plot.Width <= 0 OrElse plot.Height <= 0 Then textBrush.Dispose() : center.Dispose() : Return
        g.DrawString(mXAxis.GetTitle().GetText(), Font, textBrush, New RectangleF(plot.Left, Height - 22, plot.Width, 20), center)
        Dim state As GraphicsState = g.Save()
        ' The origin moves to 4 pixels from the left at the plot's vertical middle and turns a
        ' quarter to the left, so the centred Y title reads bottom to top around that middle. Save
        ' and Restore keep the turn off everything drawn after.
        g.TranslateTransform(4, plot.Top + plot.Height \ 2)
        g.RotateTransform(-90)
        g.DrawString(mYAxis.GetTitle().GetText(), Font, textBrush, 0, 0, center)
        g.Restore(state)

        ' Y scale: five steps from the range's minimum to its maximum, with grid lines.
        Dim minimum As Integer = mYAxis.GetRange().GetMinimum()
        ' The maximum stays at least one above the minimum, so the divisor used for the points is
        ' never zero. A range of 10 to 10 is drawn as 10 to 11.
        Dim maximum As Integer = Math.Max(mYAxis.GetRange().GetMaximum(), minimum + 1)
        Dim gridPen As Pen = mGrid.GetBorder().CreatePen()
        For i As Integer = 0 To 5
            Dim y As Single = plot.Bottom - CSng(plot.Height * i / 5)
            g.DrawLine(gridPen, plot.Left, y, plot.Right, y)
            ' VB's / operator divides as floating point, so labels can be fractional. A range of 0
            ' to 7 gives 0, 1.4, 2.8, 4.2, 5.6 and 7.
            Dim label As String = (minimum + (maximum - minimum) * i / 5).ToString("0.#")
            g.DrawString(label, Font, textBrush, plot.Left - g.MeasureString(label, Font).Width - 4, y - Font.Height \ 2)
        Next

        ' X scale: each month of the scale is named under its last day, where its amount is dated.
        Dim startDate As Date = mXAxis.GetScale().GetStartDate()
        ' Keeping the span at least one day stops equal start and end dates from dividing by zero.
        Dim span As Double = Math.Max((mXAxis.GetScale().GetEndDate() - startDate).TotalDays, 1)
        Dim month As New Date(startDate.Year, startDate.Month, 1)
        While month <= mXAxis.GetScale().GetEndDate()
            ' From 15 January to 15 April of a common year the span is 90 days. January's label
            ' sits at 31 January, 16/90 of the way across. April's last day falls past the end, so
            ' the test below skips its label.
            Dim x As Single = plot.Left + CSng(plot.Width * (month.AddMonths(1).AddDays(-1) - startDate).TotalDays / span)
            If x >= plot.Left AndAlso x <= plot.Right Then g.DrawString(month.ToString("MMM yy"), Font, textBrush, x, plot.Bottom + 4, center)
            month = month.AddMonths(1)
        End While
        Dim axisPen As Pen = mXAxis.GetBorder().CreatePen()
        g.DrawLine(axisPen, plot.Left, plot.Top, plot.Left, plot.Bottom)
        g.DrawLine(axisPen, plot.Left, plot.Bottom, plot.Right, plot.Bottom)

        ' The line joins the amounts in date order.
        Dim points As New List(Of PointF)
        ' The sort works on a copy, so the collection's own order is left as it is.
        Dim amounts As New List(Of DatedAmount)(mPlot.GetLinePlotCollection())
        amounts.Sort(Function(a As DatedAmount, b As DatedAmount) Date.Compare(a.GetDate(), b.GetDate()))
        For Each amount As DatedAmount In amounts
            ' Points use the same date scale as the month labels. An amount of 25 in a 0 to 50
            ' range sits 110 pixels above the bottom of a 220-pixel plot. Amounts or dates outside
            ' the ranges are drawn outside the plot rather than left out.
            points.Add(New PointF(plot.Left + CSng(plot.Width * (amount.GetDate() - startDate).TotalDays / span), _
                                  plot.Bottom - CSng(plot.Height * (amount.GetAmount() - minimum) / (maximum - minimum))))
        Next
        Dim linePen As Pen = mPlot.GetBorder().CreatePen()
        linePen.Width = 2
        ' DrawLines needs at least two points, so a single amount shows only as a dot. Dots are
        ' drawn in the line's colour even when the line is hidden.
        If points.Count > 1 AndAlso mPlot.GetLine().GetVisible() Then g.DrawLines(linePen, points.ToArray())
        Dim dot As New SolidBrush(linePen.Color)
        For Each p As PointF In points
            g.FillEllipse(dot, p.X - 3, p.Y - 3, 6, 6)
        Next
        dot.Dispose()
        textBrush.Dispose()
        center.Dispose()
        gridPen.Dispose()
        axisPen.Dispose()
        linePen.Dispose()
    End Sub
#End Region

End Class
