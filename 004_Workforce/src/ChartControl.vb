Imports System.ComponentModel

''' <summary>
''' Represents a horizontal bar chart control with three categories.
''' </summary>
Partial Friend NotInheritable Class ChartControl
    Inherits UserControl
#Region "Members"
    ' Data to display
    Private clientArea As Rectangle
    Private YVolumeRect As New List(Of RectangleF)
    Private YVolumeRectHeight As Integer
    Private mBarColor As Color = Color.FromArgb(250, 230, 165)
    Private mGridColor As Color = Color.Gainsboro
    Private mAxisColor As Color = Color.SteelBlue
    Private mLabelColor As Color = Color.DimGray
    Private mTextColor As Color = Color.Black
    Private sfTextYvolume, sfTextMajor, sfTextPrimary, sfYvolume As StringFormat
    Private volumeTextBrush, bgBrush, textBrush As Brush
    Private gridPen, majorPen As Pen
    Private mChartData As List(Of ChartCategory)
    Private components As IContainer
#End Region

#Region "Construction"
    ''' <summary>
    ''' Initializes a new instance of the <see cref="ChartControl"/> class.
    ''' </summary>
    Public Sub New()
        Init()

        mChartData = New List(Of ChartCategory)
        ' Painting reads items 0 to 2 only, so Categories needs at least three entries. An index
        ' error is caught inside the drawing Try, and the rest of that part is not drawn.
        mChartData.AddRange(New ChartCategory() {New ChartCategory(StringTable.GetString(-2086219267), 10) _
                                                , New ChartCategory(StringTable.GetString(-2086219288), 20) _
                                                , New ChartCategory(StringTable.GetString(-2086219301), 30)})

        ' SET DEFAULT PROPERTIES
        BarColor = mBarColor
        GridColor = mGridColor
        AxisColor = mAxisColor
        LabelColor = mLabelColor
        TextColor = mTextColor
        Me.Font = New Font(StringTable.GetString(-2086210548), 9.0F, FontStyle.Regular)

        ' FORMAT STRINGS
        sfYvolume = New StringFormat()
        sfYvolume.Alignment = StringAlignment.Far
        sfYvolume.LineAlignment = StringAlignment.Center

        sfTextPrimary = New StringFormat()
        sfTextPrimary.Alignment = StringAlignment.Center
        sfTextPrimary.LineAlignment = StringAlignment.Near

        sfTextMajor = New StringFormat()
        sfTextMajor.LineAlignment = StringAlignment.Center

        sfTextYvolume = New StringFormat()
        sfTextYvolume.Alignment = StringAlignment.Center
        sfTextYvolume.LineAlignment = StringAlignment.Center
    End Sub
#End Region

#Region "Public Properties"

    ''' <summary>
    ''' Gets or sets the data to display.
    ''' </summary>
    Public Property Categories() As List(Of ChartCategory)
        Get
            Return mChartData
        End Get
        Set(ByVal value As List(Of ChartCategory))
            mChartData = value
            Me.Invalidate()
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets the chart title.
    ''' </summary>
    Public Property Title() As String
        Get
            Return MyBase.Text
        End Get
        Set(ByVal value As String)
            MyBase.Text = value
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets the color of the bars.
    ''' </summary>
    Public Property BarColor() As Color
        Get
            Return mBarColor
        End Get
        Set(ByVal value As Color)
            ' Color.Empty resets to the default colour. The same rule holds in every colour setter
            ' below.
            If value.Equals(Color.Empty) Then
                value = Color.FromArgb(250, 230, 165)
            End If
            mBarColor = value
            If bgBrush IsNot Nothing Then bgBrush.Dispose()
            bgBrush = New SolidBrush(mBarColor)
            Me.Invalidate()
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets the color of the grid.
    ''' </summary>
    Public Property GridColor() As Color
        Get
            Return mGridColor
        End Get
        Set(ByVal value As Color)
            If value.Equals(Color.Empty) Then
                value = Color.Gainsboro
            End If
            mGridColor = value
            If gridPen IsNot Nothing Then gridPen.Dispose()
            gridPen = New Pen(mGridColor)
            Me.Invalidate()
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets the color of the axis line.
    ''' </summary>
    Public Property AxisColor() As Color
        Get
            Return mAxisColor
        End Get
        Set(ByVal value As Color)
            If value.Equals(Color.Empty) Then
                value = Color.SteelBlue
            End If
            mAxisColor = value
            If majorPen IsNot Nothing Then majorPen.Dispose()
            majorPen = New Pen(mAxisColor)
            Me.Invalidate()
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets the color of the labels.
    ''' </summary>
    Public Property LabelColor() As Color
        Get
            Return mLabelColor
        End Get
        Set(ByVal value As Color)
            If value.Equals(Color.Empty) Then
                value = Color.DimGray
            End If
            mLabelColor = value
            If volumeTextBrush IsNot Nothing Then volumeTextBrush.Dispose()
            volumeTextBrush = New SolidBrush(mLabelColor)
            Me.Invalidate()
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets the color of the value text.
    ''' </summary>
    Public Property TextColor() As Color
        Get
            Return mTextColor
        End Get
        Set(ByVal value As Color)
            If value.Equals(Color.Empty) Then
                value = Color.Black
            End If
            mTextColor = value
            If textBrush IsNot Nothing Then textBrush.Dispose()
            textBrush = New SolidBrush(mTextColor)
            Me.Invalidate()
        End Set
    End Property
#End Region

#Region "Protected"

    ''' <summary>
    ''' Releases the unmanaged resources used by the <see cref="ChartControl"/> and optionally releases the managed resources.
    ''' </summary>
    ''' <param name="disposing">true to release both managed and unmanaged resources; false to release only unmanaged resources.</param>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)

        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If

        If disposing Then
            If bgBrush IsNot Nothing Then bgBrush.Dispose()
            If gridPen IsNot Nothing Then gridPen.Dispose()
            If majorPen IsNot Nothing Then majorPen.Dispose()
            If volumeTextBrush IsNot Nothing Then volumeTextBrush.Dispose()
            If textBrush IsNot Nothing Then textBrush.Dispose()
        End If

        MyBase.Dispose(disposing)
    End Sub
#End Region

#Region "Methods"
    ''' <summary>
    ''' Initializes the component.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub Init()
        Me.SuspendLayout()

        ' Double buffering avoids flicker, since every paint clears the whole surface first.
        DoubleBuffered = True
        Me.AutoScaleDimensions = New SizeF(6.0F, 13.0F)
        Me.AutoScaleMode = AutoScaleMode.Font
        Name = StringTable.GetString(-2086219338)
        Me.Size = New Size(120, 120)

        Me.ResumeLayout(False)
    End Sub

#Region "Overrided"
    ''' <summary>
    ''' Raises the <see cref="E:System.Windows.Forms.Control.SizeChanged"/> event.
    ''' </summary>
    ''' <param name="e">An <see cref="T:System.EventArgs"/> that contains the event data.</param>
    Protected Overrides Sub OnSizeChanged(ByVal e As EventArgs)
        ' Layout is recomputed before the base raises SizeChanged, so handlers of that event see
        ' the new geometry.
        AdjustChartSizeAndPosition()
        MyBase.OnSizeChanged(e)
    End Sub
    ''' <summary>
    ''' Raises the <see cref="E:System.Windows.Forms.Control.FontChanged"/> event.
    ''' </summary>
    ''' <param name="e">An <see cref="T:System.EventArgs"/> that contains the event data.</param>
    Protected Overrides Sub OnFontChanged(ByVal e As EventArgs)
        MyBase.OnFontChanged(e)
        AdjustChartSizeAndPosition()
    End Sub
    ''' <summary>
    ''' Raises the <see cref="E:System.Windows.Forms.Control.TextChanged"/> event.
    ''' </summary>
    ''' <param name="e">An <see cref="T:System.EventArgs"/> that contains the event data.</param>
    Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
        MyBase.OnTextChanged(e)
        AdjustChartSizeAndPosition()
        ' The title is painted text, so a Text change needs a repaint as well as a new layout.
        Invalidate()
    End Sub
    ''' <summary>
    ''' Raises the <see cref="E:System.Windows.Forms.Control.Paint"/> event.
    ''' </summary>
    ''' <param name="e">The <see cref="T:System.Windows.Forms.PaintEventArgs"/> instance containing the event data.</param>
    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        MyBase.OnPaint(e)

        ' The background is always white, whatever BackColor is set to.
        e.Graphics.Clear(Color.White)
        e.Graphics.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.AntiAlias

        ' Bars and category names are skipped when the control is 110 px wide or less or a row is
        ' 1 px high or less. The title is still drawn.
        If Width > 110 AndAlso YVolumeRectHeight > 1 Then
            GraphCategoryNames(e.Graphics)
            GraphBars(e.Graphics)
        End If

        GraphTitle(e.Graphics)
    End Sub

    ''' <summary>
    ''' Graphs the category names.
    ''' </summary>
    ''' <param name="g">The Graphics object to paint on.</param>
    Private Sub GraphCategoryNames(ByVal g As Graphics)
        Try

            ' With no data only the title is painted.
            If (mChartData Is Nothing) Then

                Return
            End If


            Dim count As Integer

            For count = 0 To 2
                g.DrawString(mChartData(count).Text, Me.Font, volumeTextBrush, YVolumeRect(count), sfYvolume)
            Next

        Catch ex As Exception


        End Try


    End Sub

    ''' <summary>
    ''' Graphs the title text.
    ''' </summary>
    ''' <param name="g">The <see cref="T:System.Drawing.Graphics"/> object.</param>
    Private Sub GraphTitle(ByVal g As Graphics)
        If (Text Is Nothing) Then
            Return
        End If

        If (Text.Length = 0) Then
            Return
        End If


        ' The title sits 5 px from the left, one font height plus 5 px above the bottom of the client area.
        g.DrawString(Text, Me.Font, volumeTextBrush, 5, CType((Me.ClientSize.Height - 5) - Me.Font.Height, Single))
    End Sub

    ''' <summary>
    ''' Graphs the grid, the scale and the bars.
    ''' </summary>
    ''' <param name="g">The Graphics object to paint on.</param>
    Private Sub GraphBars(ByVal g As Graphics)
        Try
            If (mChartData Is Nothing) Then

                Return
            End If


            Dim stepx As Integer

            ' Vertical Lines
            stepx = clientArea.Width \ 5

            Dim count As Integer = 1
            While count <= 5
                g.DrawLine(gridPen, clientArea.Left + stepx * count _
                    , clientArea.Top, clientArea.Left + stepx * count, clientArea.Bottom)

                count += 1
            End While


            ' Grid step is the largest of the three values divided by 5 and rounded up. For 10, 20
            ' and 30 the step is 6 and the scale reads 0, 6 ... 30. For a largest value of 32 it
            ' is 7 and the scale reads up to 35.
            Dim scaleStep As Integer = CInt(Math.Ceiling(Math.Max(Math.Max(mChartData(0).Value, mChartData(1).Value), mChartData(2).Value) / 5.0))


            ' Scale
            count = 0
            While count <= 5
                g.DrawString((scaleStep * count).ToString(), Me.Font, volumeTextBrush, CType(clientArea.Left + stepx * count, Single) _
                    , CType(clientArea.Bottom, Single), sfTextPrimary)

                count += 1
            End While


            ' Volume bars
            Dim width As Integer = stepx * 5
            ' maxWidth is at least the largest value, so no bar passes the last grid line. When
            ' every value is 0 the division is skipped and all bars stay 0 wide.
            Dim maxWidth As Integer = scaleStep * 5

            Dim barWidth As Integer = 0
            count = 0
            While count <= 2
                ' Volume
                If maxWidth > 0 Then
                    ' Multiplying before the integer divide keeps precision. For width 200, value
                    ' 20 and maxWidth 30 the bar is 4000 \ 30 = 133 px, while 20 \ 30 first would
                    ' give 0.
                    barWidth = (width _
                        * mChartData(count).Value) \ maxWidth
                End If
                g.FillRectangle(bgBrush, CType(clientArea.Left, Single), YVolumeRect(count).Top, CType(barWidth, Single), CType(YVolumeRectHeight, Single))

                ' Volume string
                If barWidth > 15 Then
                    g.DrawString(mChartData(count).Value.ToString(), Me.Font, textBrush _
                        , CType(clientArea.Left + barWidth \ 2, Single), YVolumeRect(count).Top + CInt(YVolumeRect(count).Height / 2.0F) + 1.0F, sfTextYvolume)
                Else
                    g.DrawString(mChartData(count).Value.ToString(), Me.Font, textBrush _
                        , CType(clientArea.Left + barWidth + 2, Single), YVolumeRect(count).Top + CInt(YVolumeRect(count).Height / 2.0F) + 1.0F, sfTextMajor)
                End If


                count += 1
            End While
            ' border
            g.DrawLine(majorPen, clientArea.Left, clientArea.Top, clientArea.Left, clientArea.Bottom)
        Catch ex As Exception

        End Try


    End Sub
#End Region
#End Region

End Class
