Imports Common.Business

' The data layer on the Jet stand-in, through the facades as the program calls them.
Public Class DatabaseTests

    ''' <summary>
    ''' FirstName and both flags are fixed so that a single row read back can check text, double,
    ''' date and both boolean values.
    ''' </summary>
    Private Shared Function NewEmployee(ByVal lastName As String, ByVal salary As Double, ByVal hireDate As Date) As Employee
        Dim e As New Employee()
        e.LastName = lastName
        e.FirstName = "Number"
        e.Salary = salary
        e.HireDate = hireDate
        e.IsHourly = True
        e.IsRehirable = False
        Return e
    End Function

    <Fact>
    Public Sub EmployeeIsInsertedListedUpdatedAndDeleted()
        TestDatabase.UseFreshDatabase()
        Dim facade As New Database.EmployeeFacade()
        ' The doubled quote inside the name checks that a quote in a string value comes back
        ' intact, and the time of day checks that seconds are kept.
        Dim id As Integer = facade.InsertEmployee(NewEmployee("O""Brien", 1234.5, #1/31/2007 9:15:30 AM#))
        Dim older As Integer = facade.InsertEmployee(NewEmployee("Lee", 15000.25, #12/1/2006#))
        facade.InsertEmployee(NewEmployee("Low", 999, #3/1/2008#))
        ' The test expects consecutive inserts to get consecutive ids.
        Assert.Equal(id + 1, older)

        ' Text would order 999 above 1000 and 12/1/2006 above 1/31/2007.
        Dim found As List(Of Employee) = facade.GetEmployeeListWhere("[Salary]>1000 AND [HireDate]>'" & #11/30/2006#.ToString() & "' ORDER BY [HireDate] DESC")
        ' The cutoff date is quoted in the current culture, the form JetCommand rewrites as
        ' yyyy-MM-dd HH:mm:ss. Low fails the salary test because 999 is not above 1000, and DESC
        ' puts the later hire (id) before older.
        Assert.Equal(New Integer() {id, older}, found.ConvertAll(Function(x) x.EmployeeID).ToArray())
        Dim e As Employee = found(0)
        Assert.Equal("O""Brien", e.LastName)
        Assert.Equal("Number", e.FirstName)
        Assert.Equal(1234.5, e.Salary)
        Assert.Equal(#1/31/2007 9:15:30 AM#, e.HireDate)
        Assert.True(e.IsHourly)
        Assert.False(e.IsRehirable)

        e.LastName = "Name"
        e.Salary = 0.75
        e.IsHourly = False
        e.HireDate = #2/29/2008#
        facade.UpdateEmployee(e)
        ' The row is read again by id instead of trusting e, so the asserts see what the update
        ' stored.
        e = facade.GetEmployeeListWhere("[EmployeeID]=" & id)(0)
        Assert.Equal("Name", e.LastName)
        Assert.Equal(0.75, e.Salary)
        Assert.False(e.IsHourly)
        Assert.Equal(#2/29/2008#, e.HireDate)

        facade.DeleteEmployee(id)
        Assert.Empty(facade.GetEmployeeListWhere("[EmployeeID]=" & id))
        ' Two of the three inserted employees remain.
        Assert.Equal(2, facade.GetAllEmployees().Count)
    End Sub

    <Fact>
    Public Sub AccrualsFollowTheirEmployee()
        TestDatabase.UseFreshDatabase()
        Dim employees As New Database.EmployeeFacade()
        Dim accruals As New Database.AccrualFacade()
        ' The insert result is stored on first, because the asserts below compare the accruals
        ' against first.EmployeeID.
        Dim first As Employee = NewEmployee("A", 1, Now)
        first.EmployeeID = employees.InsertEmployee(first)
        Dim other As Integer = employees.InsertEmployee(NewEmployee("B", 1, Now))
        ' Two accruals belong to first and one to other, placed between them, so the list must
        ' filter by owner rather than take consecutive rows.
        For Each owner As Integer In New Integer() {first.EmployeeID, other, first.EmployeeID}
            Dim a As New Accrual()
            a.EmployeeID = owner
            a.Taken = 1.5
            accruals.InsertAccrual(a)
        Next

        Dim own As List(Of Accrual) = first.Accruals
        Assert.Equal(2, own.Count)
        Assert.All(own, Sub(a) Assert.Equal(first.EmployeeID, a.EmployeeID))
        Assert.Equal(1.5, own(0).Taken)
    End Sub

    <Fact>
    Public Sub LookupsByIdFindTheRowOrGiveNothing()
        TestDatabase.UseFreshDatabase()
        Dim laborers As New Database.LaborerFacade()
        ' FindByPrimaryKey picks the inserted laborer out of the table the filter returns.
        Dim id As Integer = laborers.InsertLaborer(New Laborer(0, "Crew"))
        Assert.Equal("Crew", laborers.GetLaborerTableWhere("[LaborerID]>0").FindByPrimaryKey(id).Name)
        ' No user row has this id, and the lookup is expected to give Nothing rather than throw.
        Assert.Null(New Database.UserFacade().GetUser(id + 100))
    End Sub

End Class
