Imports System.Xml.Linq
Imports Common.Business
Imports Workforce

' Output jobs (004): a letter written from its template, a record's printed page and
' the Compensation report, EmployeeReport2.
Public Class OutputTests

    <Fact>
    Public Sub SalaryChangeLetterFillsItsTemplateWithTheEmployee()
        Dim folder As String = Path.GetDirectoryName(TestDatabase.UseFreshDatabase())
        Dim statuses As New Database.StatusFacade()
        Dim active As New Status(), w4 As New Status(), district As New District()
        active.Name = "Active" : w4.Name = "Single" : district.Name = "North" : district.ShortName = "N"
        Dim employee As New Employee()
        employee.FirstName = "Ann"
        employee.Salary = 1500.5
        employee.StatusID = statuses.InsertStatus(active)
        employee.W4StatusID = statuses.InsertStatus(w4)
        employee.DistrictID = New Database.DistrictFacade().InsertDistrict(district)
        ' A tag's text is the property's name; Status and W4 are both statuses.
        File.WriteAllText(Path.Combine(folder, "Raise.txt"), "FirstName: Salary, Status/W4")
        SettingsAccess.GetSettings().TemplateDirectory = folder
        Dim output As String = Path.Combine(folder, "Raise Ann.txt")

        ' The answers: the edit dialog, and the message that no program opens the letter.
        GuiTests.Answering(DialogResult.OK, Sub()
                                                 Dim letter As New SalaryChangeDocument(employee, "Raise.txt")
                                                 letter.OutputPath = output
                                                 letter.Generate()
                                             End Sub)

        Assert.Equal("Ann: $1500.50, Active/Single", File.ReadAllText(output))
    End Sub

    <Fact>
    Public Sub ARecordPrintsOneLinePerField()
        Dim city As New City()
        city.Name = "Springfield"
        city.Number = "7"
        Dim report As New ReportDocument()
        report.SetSource(city.ToString())
        report.PrintReport()
        ' Each "Field=Value::" pair of the record becomes one printed line.
        Assert.Contains("Name: Springfield" & Environment.NewLine & "Number: 7" & Environment.NewLine, report.GetResult())
    End Sub

    <Fact>
    Public Sub CompensationReportWritesEachEmployeeUnderItsHeaders()
        TestDatabase.UseFreshDatabase()
        Dim employees As New Database.EmployeeFacade()
        Dim ids As New List(Of Integer)
        For Each name As String In New String() {"Zed", "Amy"}
            Dim e As New Employee()
            e.FirstName = name : e.LastName = name & "son" : e.MiddleName = "" : e.Salary = 900
            ids.Add(employees.InsertEmployee(e))
        Next
        Call New Database.TargetFacade().InsertTarget(New Target(-1, Now, ids(1), True, "", 5, Now.Year))
        Call New Database.GrantFacade().InsertGrant(New Grant(-1, Now, Now, ids(1), True, "", "G1", 250))

        Dim report As New EmployeeReport2()
        report.Name = "OutputTests " & Guid.NewGuid().ToString("N")
        GuiTests.Answering(DialogResult.OK, AddressOf report.Generate)
        Dim file As String = Path.Combine(Path.GetTempPath(), report.Name & ".xml")
        Dim ss As XNamespace = "urn:schemas-microsoft-com:office:spreadsheet"
        Dim rows As List(Of String()) = XDocument.Load(file).Descendants(ss + "Row").Select(
            Function(r) r.Elements(ss + "Cell").Select(Function(c) c.Value).ToArray()).ToList()
        IO.File.Delete(file)

        Assert.Equal(3, rows.Count)
        Assert.Equal(New String() {"Employee Salary", "Most Recent Target Value", "Most Recent Target Year", "Employee Grants"}, rows(0).Skip(4).Take(4).ToArray())
        ' Ordered by last name; an employee with no plan has no plan cell.
        Assert.Equal(New String() {ids(1).ToString(), "Amy", "Amyson", "", "900", "5", Now.Year.ToString(), String.Format("{0:C}", 250.0)}, rows(1))
        Assert.Equal("Zed", rows(2)(1))
    End Sub

End Class
