Imports System.Reflection
Imports System.Xml.Linq
Imports Workforce

' The left pane and the views it opens, the Home chart and the report picker.
Public Class PaneTests

    ' Shows the controls in a window of their own, so that their Load runs, and lets queued work run.
    Private Shared Function Show(ByVal ParamArray controls() As Control) As Form
        Dim f As New Form()
        f.Controls.AddRange(controls)
        f.Show()
        Application.DoEvents()
        Application.DoEvents()
        Return f
    End Function

    Private Shared Sub Click(ByVal link As LinkLabel)
        GetType(LinkLabel).GetMethod("OnLinkClicked", BindingFlags.NonPublic Or BindingFlags.Instance) _
            .Invoke(link, New Object() {New LinkLabelLinkClickedEventArgs(link.Links(0))})
        Application.DoEvents()
    End Sub

    <Fact>
    Public Sub LeftPaneButtonsAndLinksOpenWhatTheyName()
        TestDatabase.UseFreshDatabase()
        Dim host As New ViewHost()
        Dim pane As New MainForm2()
        pane.SetNavigator(host)
        Using f As Form = Show(host, pane)
            Dim buttons As ToolStrip = pane.NavigationPane1.Controls.OfType(Of ToolStrip)().First()
            Dim views() As Type = {GetType(EmployeeListPane), GetType(ChartHostForm), GetType(ReportSelectionForm), GetType(MaintenanceMenu), GetType(MainMenuForm)}
            For i As Integer = 0 To 4
                buttons.Items(i).PerformClick()
                Assert.IsType(views(i), host.Controls(0))
            Next

            Dim lists As New Dictionary(Of LinkLabel, Type) From {{pane.CompanyPane1.AccountsLink, GetType(AccountListPane)},
                {pane.CompanyPane1.DepartmentsLink, GetType(DepartmentListPane)}, {pane.CompanyPane1.LocationsLink, GetType(LocationListPane)},
                {pane.CompanyPane1.PositionsLink, GetType(PositionPane)}, {pane.CompanyPane1.ReferralsLink, GetType(ReferenceListPane)},
                {pane.EmployeePane1.EmployeeListLink, GetType(EmployeeListPane)}}
            For Each link As KeyValuePair(Of LinkLabel, Type) In lists
                Click(link.Key)
                Assert.IsType(link.Value, host.Controls(0))
            Next

            ' The Graphs links load their chart into the chart view.
            buttons.Items(1).PerformClick()
            Dim charts As New Dictionary(Of LinkLabel, Type) From {{pane.GraphPane1.EeocLink, GetType(EmployeeStatusChart)},
                {pane.GraphPane1.LocationLink, GetType(LocationEmployeeChart)}, {pane.GraphPane1.TermsLink, GetType(TerminationChartView)},
                {pane.GraphPane1.DemoLink, GetType(HireTrendChart)}}
            For Each link As KeyValuePair(Of LinkLabel, Type) In charts
                Click(link.Key)
                Assert.IsType(link.Value, CType(host.Controls(0), ChartHostForm).pnlContent.Controls(0))
            Next

            ' The Reports links choose the report section.
            buttons.Items(2).PerformClick()
            Dim sections As New Dictionary(Of LinkLabel, DataSection) From {{pane.ReportPane1.AccrualsLink, DataSection.Accruals},
                {pane.ReportPane1.lnkApplicants, DataSection.Applicants}, {pane.ReportPane1.BonusLink, DataSection.Bonus},
                {pane.ReportPane1.CompensationLink, DataSection.Compensation}, {pane.ReportPane1.DepartmentLink, DataSection.Departments},
                {pane.ReportPane1.DocumentsLink, DataSection.Documents}, {pane.ReportPane1.lnkEmployees, DataSection.Employees},
                {pane.ReportPane1.FamilyLeaveLink, DataSection.FamilyLeave}, {pane.ReportPane1.StockLink, DataSection.Grants},
                {pane.ReportPane1.LocationsLink, DataSection.Locations}, {pane.ReportPane1.PlanLink, DataSection.Plans},
                {pane.ReportPane1.ReviewsLink, DataSection.Reviews}, {pane.ReportPane1.TermsLink, DataSection.Terminations}}
            Dim reportType As FieldInfo = GetType(ReportSelectionForm).GetField("m_asReportType", BindingFlags.NonPublic Or BindingFlags.Instance)
            For Each link As KeyValuePair(Of LinkLabel, DataSection) In sections
                Click(link.Key)
                Assert.Equal(link.Value, reportType.GetValue(host.Controls(0)))
            Next
        End Using
    End Sub

    <Fact>
    Public Sub HomeChartCountsAccrualsByStartDate()
        TestDatabase.UseFreshDatabase()
        Dim facade As New Database.AccrualFacade()
        For Each month As Integer In {2, 3, 6}
            Dim accrual As New Common.Business.Accrual()
            accrual.StartDate = New Date(Now.Year, month, 10)
            facade.InsertAccrual(accrual)
        Next

        Dim home As New DashboardForm()
        Using f As Form = Show(home)
            ' Counted in thirds of this year: January to April, May to August, September to December.
            Assert.Equal(New Integer() {2, 1, 0}, home.CategoryChart1.Categories.ConvertAll(Function(c) c.Value).ToArray())
        End Using
    End Sub

    <Fact>
    Public Sub DisplayWritesTheWorkbookOfTheSectionInNameOrder()
        TestDatabase.UseFreshDatabase()
        Dim facade As New Database.EmployeeFacade()
        For Each lastName As String In {"Brown", "Adams"}
            Dim employee As New Common.Business.Employee()
            employee.LastName = lastName
            facade.InsertEmployee(employee)
        Next
        Dim file As String = Path.Combine(Path.GetTempPath(), "EmployeeReport.xml")

        ' A failing report shows a modal message; it is closed so that the test fails, not hangs.
        Dim closeMessages As EventHandler = Sub(sender, e)
                                                For Each open As Form In Application.OpenForms
                                                    If open.Modal Then open.Close() : Exit For
                                                Next
                                            End Sub
        Dim picker As New ReportSelectionForm()
        AddHandler Application.Idle, closeMessages
        Using f As Form = Show(picker)
            picker.Reload(DataSection.Employees.ToString())
            picker.btnDisplay.PerformClick()
        End Using
        RemoveHandler Application.Idle, closeMessages

        Dim ss As XNamespace = "urn:schemas-microsoft-com:office:spreadsheet"
        Dim firstCells As String() = XDocument.Load(file).Descendants(ss + "Row").Select(Function(row) row.Elements(ss + "Cell").First().Value).ToArray()
        IO.File.Delete(file)
        Assert.Equal(New String() {"Last Name", "Adams", "Brown"}, firstCells)
    End Sub

End Class
