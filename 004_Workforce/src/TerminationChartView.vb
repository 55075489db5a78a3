''' <summary>
''' Employees with the status "Terminated", counted by separation month over the last twelve
''' months, the same way HireTrendChart counts hires.
''' </summary>
Friend NotInheritable Class TerminationChartView
    Inherits UserControl

    ''' <summary>
    ''' The chart is created in the constructor rather than by the designer, and it fills the whole
    ''' control.
    ''' </summary>
    Friend WithEvents LineChart1 As UC_LineChart

    ''' <summary>
    ''' Sets up the chart's look once: a red plot border with its line shown, grey grid borders, and
    ''' fixed axis titles.
    ''' </summary>
    Public Sub New()
        LineChart1 = New UC_LineChart
        LineChart1.Dock = DockStyle.Fill
        LineChart1.GetPlotColor().GetBorder().SetColor(Color.Red)
        LineChart1.GetPlotColor().GetLine().SetVisible(True)
        LineChart1.GetGridColor().GetBorder().SetColor(SystemColors.GrayText)
        LineChart1.GetXAxis().GetTitle().SetText("Month")
        LineChart1.GetYAxis().GetTitle().SetText("Employees Terminated")
        Me.Controls.Add(LineChart1)
    End Sub

    Private Delegate Sub LoadTerminationsDelegate()

    ''' <summary>
    ''' BeginInvoke queues AddPeopleTerminated on the message loop, so it runs after the Load
    ''' handler has returned rather than inside it.
    ''' </summary>
    Private Sub InitForm(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        BeginInvoke(New LoadTerminationsDelegate(AddressOf AddPeopleTerminated))
    End Sub

    Private Sub AddPeopleTerminated()
        Try
            ' The terminated employees are fetched once, and each month then counts from this
            ' list. Any exception in this method is caught and ends it, leaving the chart as far
            ' as it got.
            Dim terminated As List(Of Common.Business.Employee) = New Database.EmployeeFacade().GetEmployeesByStatusID(StatusLookup.GetStatusIdByName("Terminated"))

            ' Twelve monthly points, from this month last year to last month, each dated on the
            ' month's last day.
            Dim firstMonth As New Date(Date.Now.Year - 1, Date.Now.Month, 1)
            ' Holds the highest monthly count, which sets the top of the y-axis.
            Dim largest As Integer = 0
            ' Clearing first means that a second load does not add a second set of twelve points.
            LineChart1.GetPlotColor().GetLinePlotCollection().Clear()
            For counter As Integer = 0 To 11
                Dim monthStart As Date = firstMonth.AddMonths(counter)
                Dim recordCount As Integer = 0
                For Each oEmployee As Common.Business.Employee In terminated
                    ' The range is half-open, from the first of the month up to the first of the
                    ' next. A separation at midnight on the 1st therefore counts only for that
                    ' month, and dates outside the twelve months are never counted.
                    If oEmployee.SeparationDate >= monthStart AndAlso oEmployee.SeparationDate < monthStart.AddMonths(1) Then recordCount += 1
                Next
                largest = Math.Max(largest, recordCount)
                ' Each point is dated on the month's last day. For a February start, AddMonths(1)
                ' gives 1 March, and AddDays(-1) gives 28 or 29 February.
                LineChart1.GetPlotColor().GetLinePlotCollection().Add(New DatedAmount(monthStart.AddMonths(1).AddDays(-1), recordCount))
            Next

            ' The axis starts at the first point's date and ends at the present moment.
            LineChart1.GetXAxis().GetScale().SetStartDate(firstMonth.AddMonths(1).AddDays(-1))
            LineChart1.GetXAxis().GetScale().SetEndDate(Date.Now)
            ' The maximum is rounded to a multiple of five, at least five above the largest count:
            ' 7 gives (1 + 2) * 5 = 15, 10 gives 20, and 0 gives 10.
            LineChart1.GetYAxis().GetRange().SetMaximum((largest \ 5 + 2) * 5)
            LineChart1.Invalidate()
        Catch ex As Exception

        End Try
    End Sub

End Class
