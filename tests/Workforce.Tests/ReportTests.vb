Imports System.Xml.Linq
Imports Common.Business

' Reports: a report reads its rows through the facades and Generate writes them as an
' Excel 2003 XML workbook, <Name>.xml in the temporary folder.
Public Class ReportTests

    Private Shared ReadOnly ss As XNamespace = "urn:schemas-microsoft-com:office:spreadsheet"

    Private Shared Function NewDepartment(ByVal name As String, ByVal parentID As Integer) As Department
        Dim d As New Department()
        d.Name = name
        d.Description = name & " office"
        d.ParentID = parentID
        Return d
    End Function

    ' Generates the report under a name of its own and returns the text of each row's cells. An
    ' error in the report opens a modal ErrorDialog; it is closed so that the test fails, not hangs.
    Private Shared Function Generate(ByVal report As Common.Reports.XLReport) As List(Of String())
        report.Name = "ReportTests " & Guid.NewGuid().ToString("N")
        Dim file As String = Path.Combine(Path.GetTempPath(), report.Name & ".xml")
        Dim closeErrors As EventHandler = Sub(sender, e)
                                              For Each f As System.Windows.Forms.Form In System.Windows.Forms.Application.OpenForms
                                                  If TypeOf f Is Framework.Reports.ErrorDialog Then f.Close() : Exit For
                                              Next
                                          End Sub
        AddHandler System.Windows.Forms.Application.Idle, closeErrors
        Try
            report.Generate()
            Dim rows As New List(Of String())
            For Each row As XElement In XDocument.Load(file).Descendants(ss + "Row")
                Dim cells As New List(Of String)
                For Each cell As XElement In row.Elements(ss + "Cell")
                    cells.Add(cell.Value)
                Next
                rows.Add(cells.ToArray())
            Next
            Return rows
        Finally
            RemoveHandler System.Windows.Forms.Application.Idle, closeErrors
            IO.File.Delete(file)
        End Try
    End Function

    <Fact>
    Public Sub DepartmentReportWritesAHeaderAndOneRowPerDepartment()
        TestDatabase.UseFreshDatabase()
        Dim facade As New Database.DepartmentFacade()
        Dim head As Integer = facade.InsertDepartment(NewDepartment("Head", 0))
        Dim sales As Integer = facade.InsertDepartment(NewDepartment("Sales", head))

        Dim rows As List(Of String()) = Generate(New Framework.Reports.DepartmentReport())

        Assert.Equal(3, rows.Count)
        Assert.Equal(New String() {"Name", "Department", "Description", "Location", "Parent"}, rows(0))
        Assert.Equal(New String() {"Head", head.ToString(), "Head office", "", ""}, rows(1))
        ' No location gives an empty cell, and the parent after it is still written.
        Assert.Equal(New String() {"Sales", sales.ToString(), "Sales office", "", "Head"}, rows(2))
    End Sub

    <Fact>
    Public Sub FilterByNarrowsAndOrderByOrdersTheRows()
        TestDatabase.UseFreshDatabase()
        Dim facade As New Database.DepartmentFacade()
        For Each name As String In New String() {"B", "C", "A"}
            facade.InsertDepartment(NewDepartment(name, 0))
        Next
        Dim report As New Framework.Reports.DepartmentReport()
        report.FilterBy = "[Name]<>'C'"
        report.OrderBy = "ORDER BY [Name]"

        Dim rows As List(Of String()) = Generate(report)

        Assert.Equal(New String() {"Name", "A", "B"}, rows.ConvertAll(Function(r) r(0)).ToArray())
    End Sub

    <Fact>
    Public Sub ReportsLeaveTheCellOfARemovedRecordEmpty()
        TestDatabase.UseFreshDatabase()
        ' A log of a user that was removed.
        Dim users As New Database.UserFacade()
        Dim entry As New Log()
        entry.UserID = users.InsertUser(New User())
        Call New Database.LogFacade().InsertLog(entry)
        users.DeleteUser(entry.UserID)
        Assert.Equal(New String() {"--", "1", "--", "", "", ""}, Generate(New Framework.Reports.LogReport())(1))

        ' A department whose parent was removed (the same fault in Department).
        Dim facade As New Database.DepartmentFacade()
        Dim head As Integer = facade.InsertDepartment(NewDepartment("Head", 0))
        Dim sales As Integer = facade.InsertDepartment(NewDepartment("Sales", head))
        facade.DeleteDepartment(head)
        Assert.Equal(New String() {"Sales", sales.ToString(), "Sales office", "", ""}, Generate(New Framework.Reports.DepartmentReport())(1))
    End Sub

    <Fact>
    Public Sub ARecordWithoutItsOptionalLinksGetsItsWholeRow()
        TestDatabase.UseFreshDatabase()
        Dim company As New Company()
        company.Name = "Acme"
        ' No district, city, county or restoring user: their cells stay empty and the row goes on.
        Call New Database.CompanyFacade().InsertCompany(company)

        Dim rows As List(Of String()) = Generate(New Framework.Reports.CompanyReport())

        Assert.Equal(rows(0).Length, rows.Find(Function(r) r.Contains("Acme")).Length)
    End Sub

    <Fact>
    Public Sub LoginReportWritesNoPasswordOrAnswer()
        TestDatabase.UseFreshDatabase()
        Dim login As New Login()
        login.Password = "s3cret"
        login.Question = "First pet?"
        login.Answer = "Rex"
        Call New Database.LoginFacade().InsertLogin(login)

        Dim rows As List(Of String()) = Generate(New Framework.Reports.LoginReport())

        Assert.Equal(New String() {"Login", "Answer", "Is Reset", "Password", "Question", "User"}, rows(0))
        Assert.Contains(rows, Function(r) r(4) = "First pet?")
        Assert.DoesNotContain(rows, Function(r) r.Contains("s3cret") OrElse r.Contains("Rex"))
    End Sub

End Class
