''' <summary>
''' A pie of named values with a legend beside it. A value with an empty name gets a slice but no
''' legend line.
''' </summary>
Friend NotInheritable Class UC_ComboPieChart
    Inherits UserControl

#Region "Members"
    Private mChartData As New List(Of ChartCategory)
    Private mFirstColor As Integer = 0
    Private mShowValues As Boolean = False
#End Region

#Region "Construction"
    Public Sub New()
        Me.DoubleBuffered = True
        Me.ResizeRedraw = True
        Me.BackColor = Color.White
    End Sub
#End Region

#Region "Properties"
    ''' <summary>
    ''' The values shown, in slice order. Clearing it empties the chart.
    ''' </summary>
    Public Function GetChartData() As List(Of ChartCategory)
        Return mChartData
    End Function

    Public Sub AddChartValue(ByVal key As String, ByVal value As Integer)
        mChartData.Add(New ChartCategory(key, value))
        Me.Invalidate()
    End Sub

    ''' <summary>
    ''' True starts the slice colours at a random place in the palette.
    ''' </summary>
    Public Sub SetRandom(ByVal value As Boolean)
        mFirstColor = If(value, New Random().Next(14), 0)
        Me.Invalidate()
    End Sub

    ''' <summary>
    ''' True writes each value after its name in the legend.
    ''' </summary>
    Public Sub PaintWatt(ByVal value As Boolean)
        mShowValues = value
        Me.Invalidate()
    End Sub
#End Region

#Region "Painting"
    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        MyBase.OnPaint(e)
        e.Graphics.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.AntiAlias

        Dim total As Integer = 0
        For Each item As ChartCategory In mChartData
            total += item.Value
        Next
        Dim size As Integer = Math.Min(Width \ 2, Height) - 20
        If total <= 0 OrElse size <= 0 Then Return

        Dim pie As New Rectangle(10, (Height - size) \ 2, size, size)
        Dim angle As Single = -90
        Dim line As Integer = 0
        For i As Integer = 0 To mChartData.Count - 1
            Dim item As ChartCategory = mChartData(i)
            Dim brush As New SolidBrush(ColorPalette.GetPaletteColor(mFirstColor + i))
            Dim sweep As Single = CSng(360.0 * item.Value / total)
            If sweep > 0 Then e.Graphics.FillPie(brush, pie, angle, sweep)
            angle += sweep

            If Not String.IsNullOrEmpty(item.Text) Then
                Dim y As Integer = 10 + line * (Font.Height + 4)
                e.Graphics.FillRectangle(brush, pie.Right + 20, y, Font.Height, Font.Height)
                Dim label As String = If(mShowValues, item.Text & ": " & item.Value.ToString(), item.Text)
                e.Graphics.DrawString(label, Font, Brushes.Black, pie.Right + 24 + Font.Height, y)
                line += 1
            End If
            brush.Dispose()
        Next
    End Sub
#End Region

End Class
