Friend NotInheritable Class HireTrendChart

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Private Delegate Sub LoadHireTrendDelegate()

    Private Sub InitForm(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        BeginInvoke(New LoadHireTrendDelegate(AddressOf AddPeopleAdded))
    End Sub

    Private Sub AddPeopleAdded()
        Try
            Dim strColumn As String

            strColumn = Database.Columns.Employee.HireDateColumn

            ' Hire dates must fall strictly between this date last year and today, written as
            ' #month/day/year# literals.
            Dim strNewWhereEmployee As String = Database.Columns.Employee.HireDateColumn & _
                                                " >  #" & Date.Now.Month.ToString & "/" & Date.Now.Day.ToString & "/" & (Date.Now.Year - 1).ToString & "# AND " & _
                                                Database.Columns.Employee.HireDateColumn & " < #" & Date.Now.Month.ToString & "/" & Date.Now.Day.ToString & "/" & Date.Now.Year.ToString & "#"

            Dim dt As DataTable = Database.AccessDb.GetDataTable("SELECT * FROM Employees WHERE " & strNewWhereEmployee & " ORDER BY " & strColumn & " ASC")

            Dim mo As Integer
            Dim yr As Integer

            Dim counter As Integer
            Dim maxDay As Integer
            Dim recordCount As Integer
            Dim totalEmployeesHired As Integer = 0
            Dim chartKey As String = String.Empty
            Dim monthlyAverage As Integer

            Dim newDate As Date

            mo = Date.Now.Month
            yr = Date.Now.Year - 1
            maxDay = 30
            ' Builds twelve monthly buckets starting at the current month of last year. For
            ' example, run in March 2024, they cover March 2023 to February 2024. Each bucket
            ' filters the loaded table from its first day to the end of its last day, and each
            ' point is dated on the month's last day.
            For counter = 1 To 12
                maxDay = DateUtilities.GetDaysInMonth(mo, yr)

                chartKey = Database.Columns.Employee.HireDateColumn & _
                                            " >= #" & mo.ToString & "/" & "1" & _
                                            "/" & yr.ToString & "#"


                chartKey = chartKey & " AND " & Database.Columns.Employee.HireDateColumn & _
                                                " <= #" & mo.ToString & "/" & maxDay.ToString & _
                                                "/" & yr.ToString & " 23:59:59#"

                ' total employees 
                recordCount = dt.Select(chartKey).Length

                ' add to total
                totalEmployeesHired = totalEmployeesHired + recordCount

                ' add to charts values
                Me.LineChart1.GetPlotColor().GetLinePlotCollection().Add(New DatedAmount(New Date(yr, mo, maxDay), recordCount))
                ' After December the month wraps to 1 and the year advances, so the buckets can
                ' cross a year boundary.
                If mo >= 12 Then
                    mo = 1
                    yr = yr + 1
                Else
                    mo = mo + 1
                End If
            Next

            ' The axis starts on the first point's date and ends today.
            mo = Date.Now.Month
            yr = Date.Now.Year - 1
            maxDay = DateUtilities.GetDaysInMonth(mo, yr)
            newDate = New Date(yr, mo, maxDay)
            Me.LineChart1.GetXAxis().GetScale().SetStartDate(newDate)
            Me.LineChart1.GetXAxis().GetScale().SetEndDate(Date.Now)

            ' The Y maximum is the average hires per month plus 25. For example, 100 hires gives
            ' 100 \ 12 = 8, so the maximum is 33. Under 12 hires the average is 0 and the maximum
            ' is 25.
            monthlyAverage = (totalEmployeesHired \ 12)


            If monthlyAverage > 0 Then
                Me.LineChart1.GetYAxis().GetRange().SetMaximum(monthlyAverage + 25)
            Else
                Me.LineChart1.GetYAxis().GetRange().SetMaximum(25)
            End If
            Me.LineChart1.GetYAxis().Alignment = AnchorPoint.Far
        Catch ex As Exception

        End Try
    End Sub

End Class
