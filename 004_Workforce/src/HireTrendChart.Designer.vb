<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class HireTrendChart
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents LineChart1 As UC_LineChart

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.LineChart1 = New UC_LineChart
        Me.SuspendLayout()
        '
        'LineChart1
        '
        Me.LineChart1.SetBackColor(System.Drawing.Color.White)
        Me.LineChart1.SetBackGradientType(Global.BackgroundImageLayout.NoGradient)
        Me.LineChart1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LineChart1.GetGridColor().GetBorder().SetColor(System.Drawing.SystemColors.GrayText)
        Me.LineChart1.GetGridColor().GetBorder().SetDashStyle(System.Drawing.Drawing2D.DashStyle.Solid)
        Me.LineChart1.GetGridColor().Alignment = DrawAlignment.None
        Me.LineChart1.GetGridColor().Spacing = DrawAlignment.BeforeData
        Me.LineChart1.GetLegendColor().GetBorder().SetDashStyle(System.Drawing.Drawing2D.DashStyle.Solid)
        Me.LineChart1.GetLegendColor().SetBorderWidth(BorderKind.BorderWidth_2px)
        Me.LineChart1.Location = New System.Drawing.Point(0, 0)
        Me.LineChart1.Name = "LineChart1"
        Me.LineChart1.GetPlotColor().GetBorder().SetColor(System.Drawing.Color.Blue)
        Me.LineChart1.GetPlotColor().GetBorder().SetDashStyle(System.Drawing.Drawing2D.DashStyle.Solid)
        Me.LineChart1.GetPlotColor().GetFill().SetFillMethod(FillKind.PathGradientBrush)
        Me.LineChart1.GetPlotColor().GetLine().GetBorder().SetDashStyle(System.Drawing.Drawing2D.DashStyle.Solid)
        Me.LineChart1.GetPlotColor().GetLine().SetVisible(True)
        Me.LineChart1.Size = New System.Drawing.Size(592, 394)
        Me.LineChart1.TabIndex = 3
        Me.LineChart1.GetTitle().SetText("Line Chart")
        Me.LineChart1.GetXAxis().GetOutline().Visible = False
        Me.LineChart1.GetXAxis().GetBorder().SetDashStyle(System.Drawing.Drawing2D.DashStyle.Solid)
        Me.LineChart1.GetXAxis().Alignment = AnchorPoint.None
        Me.LineChart1.GetXAxis().Placement = AnchorPoint.None
        Me.LineChart1.GetXAxis().GetScale().SetViewMode(CalendarViewMode.Month)
        Me.LineChart1.GetXAxis().GetScale().SetVisibleDays(1)
        Me.LineChart1.GetXAxis().GetScale().SetEndDate(New Date(2006, 12, 31, 0, 0, 0, 0))
        Me.LineChart1.GetXAxis().GetScale().SetStartDate(New Date(2006, 1, 1, 0, 0, 0, 0))
        Me.LineChart1.GetXAxis().GetTitle().SetText("Month")
        Me.LineChart1.GetYAxis().GetBorder().SetDashStyle(System.Drawing.Drawing2D.DashStyle.Solid)
        Me.LineChart1.GetYAxis().Alignment = AnchorPoint.Far
        Me.LineChart1.GetYAxis().Placement = AnchorPoint.None
        Me.LineChart1.GetYAxis().GetTitle().SetText("Employees Hired")
        '
        'HireTrendChart
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.LineChart1)
        Me.Name = "UC_LineChart"
        Me.Size = New System.Drawing.Size(592, 394)
        Me.ResumeLayout(False)

    End Sub

End Class
