' Builds a dashboard child form that shows today's date, a chart of how many accrual start dates
' fall in each of three four-month periods of the current year, and links that either raise
' Changed with a table name or generate a report. Load only sets the date and then queues
' LoadData, which fills the chart. The report links share one pattern: show the wait cursor, build
' an XLReport subclass, generate it, and restore the cursor.
Imports Common.Reports
Imports Database
Imports Framework
Imports Framework.Gui
Imports Framework.Reports

Partial Friend NotInheritable Class DashboardForm
  Inherits MDIControl

  Sub New()
    InitializeComponent()
  End Sub

  Private Sub DashboardForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
    Try
      labDate.Text = String.Format(Columns.Common.DateFormat, Now)
      ' BeginInvoke queues LoadData on the form's UI thread to run after Load returns, so filling
      ' the chart does not hold up the form's first display.
      Me.BeginInvoke(New RefreshHandler(AddressOf LoadData))

    Catch ex As Exception

    End Try
  End Sub


  Private Delegate Sub RefreshHandler()
  ''' <summary>
  ''' Reads the start date column of Accruals once, then counts rows in memory for each period with
  ''' DataTable.Select, adding one ChartCategory per period.
  ''' </summary>
  Private Sub LoadData()

    Try

      Dim startDateCol As String = Columns.Accrual.StartDateColumn
      Dim dtAccruals As DataTable = AccessDb.GetDataTable("SELECT " & startDateCol & " FROM Accruals")
      Dim total As Integer = 0
      Dim sqlyear As String
      sqlyear = String.Empty

      Dim monthFrom As Integer = 1
      Dim monthTo As Integer = 4
      Dim year As Integer = Now.Year
      Dim lastDay As Integer = 30
      ' A fresh list drops any categories from a previous load, so the chart holds exactly the
      ' three periods added below.
      CategoryChart1.Categories = New List(Of ChartCategory)
      Dim monthLabels As String = "1st Quarter"
      For Quarter As Integer = 1 To 3
        Dim length As Integer
        ' The period ends on the last real day of monthTo, for example 30 for April and 31 for
        ' August or December.
        lastDay = DateUtilities.GetDaysInMonth(monthTo, year)
        ' The DataTable filter syntax uses #...# date literals written month first. For the first
        ' pass in 2024 this gives StartDate >= #1-01-2024# and StartDate <= #4-30-2024 23:59:59#.
        sqlyear = Columns.Accrual.StartDateColumn & " >= #" & _
                              monthFrom.ToString & "-01-" & year.ToString & "#"
        ' The 23:59:59 upper bound keeps rows dated late on the last day, whose time of day would
        ' otherwise put them past midnight.
        sqlyear = sqlyear & " and " & Columns.Accrual.StartDateColumn & " <= #" & _
                              monthTo.ToString & "-" & lastDay.ToString & "-" & year.ToString & " 23:59:59#"
        length = dtAccruals.Select(sqlyear).Length
        total += length
        Dim cat As ChartCategory = New ChartCategory(monthLabels, length)
        CategoryChart1.Categories.Add(cat)

        ' Moves the window from months 1 to 4 to months 5 to 8, then to months 9 to 12. On the
        ' third pass neither branch matches, and the loop then ends.
        If monthFrom = 1 Then
          monthFrom = 5
          monthTo = 8
          monthLabels = "2nd Quarter"
        ElseIf monthFrom = 5 Then
          monthFrom = 9
          monthTo = 12
          monthLabels = "3rd Quarter"
        End If
      Next
      ' Invalidate makes the chart repaint with the new categories.
      CategoryChart1.Invalidate()

    Catch ex As Exception

    End Try
  End Sub

  Friend Delegate Sub ChangeHandler(ByVal sender As Object, ByVal e As ChangeEventArgs)

  ''' <summary>
  ''' Lets the form hosting this dashboard react to a link, with the chosen TableName carried in
  ''' ChangeEventArgs.
  ''' </summary>
  Friend Event Changed As ChangeHandler

  Private Sub lnkEmployees_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkEmployees.LinkClicked
    RaiseEvent Changed(Me, New ChangeEventArgs(TableName.Employees))
  End Sub

  Private Sub lnkApplicants_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkApplicants.LinkClicked
    RaiseEvent Changed(Me, New ChangeEventArgs(TableName.Applicants))
  End Sub

  Private Sub lnkDepartments_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkDepartments.LinkClicked
    RaiseEvent Changed(Me, New ChangeEventArgs(TableName.Departments))
  End Sub

  Private Sub lnkPositions_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkPositions.LinkClicked
    RaiseEvent Changed(Me, New ChangeEventArgs(TableName.Positions))
  End Sub

  Private Sub lnkRptEmployee_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkRptEmployee.LinkClicked
    ' The cursor reset comes after the Try block, so it runs whether Generate succeeds or throws.
    Me.Cursor = Cursors.WaitCursor
    Try
      Dim rpt As XLReport = Nothing
      rpt = New EmployeeReport
      ' Sorts the report by last name, then first name, then middle name. The applicant report
      ' below uses the same order.
      rpt.OrderBy = "ORDER BY " & Columns.Employee.LastNameColumn & ", "
      rpt.OrderBy &= Columns.Employee.FirstNameColumn & ", "
      rpt.OrderBy &= Columns.Employee.MiddleNameColumn
      rpt.Generate()
    Catch ex As Exception

    End Try
    Me.Cursor = Cursors.Default
  End Sub

  Private Sub lnkRptApplicant_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkRptApplicant.LinkClicked
    Me.Cursor = Cursors.WaitCursor
    Try
      Dim rpt As XLReport = Nothing
      rpt = New ApplicantReport
      rpt.OrderBy = "ORDER BY " & Columns.Applicant.LastNameColumn & ", "
      rpt.OrderBy &= Columns.Applicant.FirstNameColumn & ", "
      rpt.OrderBy &= Columns.Applicant.MiddleNameColumn
      rpt.Generate()
    Catch ex As Exception

    End Try
    Me.Cursor = Cursors.Default
  End Sub

  Private Sub lnkRptSalary_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkRptSalary.LinkClicked
    Me.Cursor = Cursors.WaitCursor
    Try
      Dim rpt As XLReport = Nothing
      ' OrderBy is not set here, so this report generates with whatever ordering EmployeeReport2
      ' sets for itself.
      rpt = New EmployeeReport2
      rpt.Generate()
    Catch ex As Exception

    End Try
    Me.Cursor = Cursors.Default
  End Sub
End Class
