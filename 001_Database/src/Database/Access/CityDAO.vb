Imports Microsoft.VisualBasic
Imports System
Imports System.Collections.Generic
Imports System.Text

Namespace Database.Access
''' <summary>
''' Reads and writes rows of the Cities table, and the Companies and Employees rows linked to a
''' city, by building SQL text and passing it to AccessDb. The select methods run a query through
''' AccessDb.GetDataTable and copy each row's CityID, IsActive, Name, Number and Tax through the
''' dbUtility converters into a City object or a typed CityRow. Insert and Update put the values
''' straight into the command text. The class keeps no state between calls, so the methods can be
''' called in any order. Each method repeats the same column list, so a column added to Cities has
''' to be added in every select method and in both Insert and Update.
''' </summary>
Public Class CityDAO


#Region "Auto-Generated Methods"

    ''' <summary>
    ''' InitializeClass has an empty body, so a new instance has no setup to depend on.
    ''' </summary>
    Public Sub New()
        Me.InitializeClass()
    End Sub

    Private Sub InitializeClass()
    End Sub

#Region "SELECT FUNCTIONS"

    ''' <summary>
    ''' For CityID 7 the query text is "SELECT * FROM [Cities] WHERE  [CityID]=7"; the two spaces
    ''' come from the two Append calls.
    ''' </summary>
    Public Function GetByPrimaryKey(ByVal CityID As Integer) As Common.Business.City
        Dim sqlQuery As New StringBuilder
        sqlQuery.Append("SELECT * FROM [Cities] WHERE ")
        sqlQuery.Append(" [CityID]=" & CityID.ToString)

        Dim dt As DataTable = AccessDb.GetDataTable(sqlQuery.ToString)
        Dim dr As DataRow = Nothing

        ' No matching row gives Nothing rather than an empty City, so callers must test for
        ' Nothing before using the result.
        If dt.Rows.Count = 0 Then
            Return Nothing
        End If

        ' Only the first row is mapped; any further rows with the same CityID are ignored.
        dr = dt.Rows(0)

        Dim biz As New Common.Business.City()

        ' The same five-column mapping also appears in GetCitiesWhere, GetCityTableWhere and
        ' GetAllCities, and all four copies must stay in step.
        biz.CityID = dbUtility.NullToZero(dr("CityID"))
        biz.IsActive = dbUtility.NullToBool(dr("IsActive"))
        biz.Name = dbUtility.NullToString(dr("Name"))
        biz.Number = dbUtility.NullToString(dr("Number"))
        biz.Tax = dbUtility.NullToZero(dr("Tax"))

        Return biz
    End Function

    ''' <summary>
    ''' WhereSQL is appended exactly as given, so it must be a complete condition in the database's
    ''' own syntax, such as "[IsActive]=True", with any quoting already done by the caller.
    ''' </summary>
    Public Function GetCitiesWhere(ByVal WhereSQL As String) As List(Of Common.Business.City)
        Dim sqlQuery As New StringBuilder
        sqlQuery.Append("SELECT * FROM [Cities] WHERE ")
        sqlQuery.Append(WhereSQL)

        Dim dt As DataTable = AccessDb.GetDataTable(sqlQuery.ToString)
        Dim dr As DataRow = Nothing

        Dim returnList As New List(Of Common.Business.City)
        Dim i As Integer = 0

        ' When the query returns zero rows the loop does not run and an empty list comes back, not
        ' Nothing.
        For i = 0 To dt.Rows.Count - 1
            dr = dt.Rows(i)
            Dim biz As New Common.Business.City()

            biz.CityID = dbUtility.NullToZero(dr("CityID"))
            biz.IsActive = dbUtility.NullToBool(dr("IsActive"))
            biz.Name = dbUtility.NullToString(dr("Name"))
            biz.Number = dbUtility.NullToString(dr("Number"))
            biz.Tax = dbUtility.NullToZero(dr("Tax"))

            returnList.Add(biz)
        Next

        Return returnList
    End Function

    ''' <summary>
    ''' Uses the same query as GetCitiesWhere but returns a typed Schema.CityTable instead of a list
    ''' of business objects, for callers that bind to data tables.
    ''' </summary>
    Public Function GetCityTableWhere(ByVal WhereSQL As String) As Schema.CityTable
        Dim sqlQuery As New StringBuilder
        sqlQuery.Append("SELECT * FROM [Cities] WHERE ")
        sqlQuery.Append(WhereSQL)

        Dim dt As DataTable = AccessDb.GetDataTable(sqlQuery.ToString)
        Dim dr As DataRow = Nothing
        Dim table As New Schema.CityTable()
        Dim tableRow As Schema.CityRow = Nothing

        Dim i As Integer = 0
        For i = 0 To dt.Rows.Count - 1
            dr = dt.Rows(i)
            ' NewCityRow creates a row with the table's schema that is not yet part of the table.
            ' AddCityRow below is what makes it count in the returned table.
            tableRow = table.NewCityRow()

            tableRow.CityID = dbUtility.NullToZero(dr("CityID"))
            tableRow.IsActive = dbUtility.NullToBool(dr("IsActive"))
            tableRow.Name = dbUtility.NullToString(dr("Name"))
            tableRow.Number = dbUtility.NullToString(dr("Number"))
            tableRow.Tax = dbUtility.NullToZero(dr("Tax"))

            table.AddCityRow(tableRow)
        Next

        Return table
    End Function

    ''' <summary>
    ''' Same mapping as GetCitiesWhere with no WHERE clause, so every row in Cities is loaded into
    ''' memory at once.
    ''' </summary>
    Public Function GetAllCities() As List(Of Common.Business.City)
        Dim sqlQuery As New StringBuilder
        sqlQuery.Append("SELECT * FROM [Cities]")

        Dim dt As DataTable = AccessDb.GetDataTable(sqlQuery.ToString)
        Dim dr As DataRow = Nothing

        Dim returnList As New List(Of Common.Business.City)
        Dim i As Integer = 0

        For i = 0 To dt.Rows.Count - 1
            dr = dt.Rows(i)
            Dim biz As New Common.Business.City()

            biz.CityID = dbUtility.NullToZero(dr("CityID"))
            biz.IsActive = dbUtility.NullToBool(dr("IsActive"))
            biz.Name = dbUtility.NullToString(dr("Name"))
            biz.Number = dbUtility.NullToString(dr("Number"))
            biz.Tax = dbUtility.NullToZero(dr("Tax"))

            returnList.Add(biz)
        Next

        Return returnList
    End Function

#End Region

    ''' <summary>
    ''' CityID is left out of the column list, so the inserted row's key comes from the database
    ''' side. The method returns whatever AccessDb.Insert gives back for the command.
    ''' </summary>
    Public Function Insert(ByVal biz As Common.Business.City) As Integer
        Dim sqlCMD As New StringBuilder
        sqlCMD.Append("INSERT INTO [Cities] ( ")

        sqlCMD.Append("[IsActive], ")
        sqlCMD.Append("[Name], ")
        sqlCMD.Append("[Number], ")
        sqlCMD.Append("[Tax] ")
        sqlCMD.Append(") VALUES ( ")
        ' IsActive is written unquoted as its ToString text, so that text must be something the
        ' database accepts as a literal.
        sqlCMD.Append("" & biz.IsActive.ToString & "")
        sqlCMD.Append(", ")
        ' Text values are wrapped in double quotes, and each embedded double quote is doubled so
        ' it stays inside the literal. For example, a name O"Neil is written as "O""Neil".
        sqlCMD.Append("""" & biz.Name.ToString.Replace("""", """""") & """")
        sqlCMD.Append(", ")
        sqlCMD.Append("""" & biz.Number.ToString.Replace("""", """""") & """")
        sqlCMD.Append(", ")
        ' Tax is wrapped in single quotes, unlike the other values, so it goes in as the ToString
        ' text of the number.
        sqlCMD.Append("'" & biz.Tax.ToString & "'")
        sqlCMD.Append(")")

        Return AccessDb.Insert(sqlCMD.ToString, True)
    End Function

    ''' <summary>
    ''' Overwrites all four data columns of the row whose CityID equals biz.CityID, so biz must
    ''' carry every value, not just the changed ones. The result of AccessDb.Update is not read, so
    ''' a CityID that matches no row gives no signal here.
    ''' </summary>
    Public Sub Update(ByVal biz As Common.Business.City)
        Dim sqlCMD As New StringBuilder
        sqlCMD.Append("UPDATE [Cities] ")
        sqlCMD.Append(" SET ")

        sqlCMD.Append(" [IsActive]=" & biz.IsActive.ToString & ", ")
        ' The same quote-doubling as in Insert applies to Name and Number here.
        sqlCMD.Append(" [Name]=""" & biz.Name.ToString.Replace("""", """""") & """, ")
        sqlCMD.Append(" [Number]=""" & biz.Number.ToString.Replace("""", """""") & """, ")
        sqlCMD.Append(" [Tax]='" & biz.Tax.ToString & "' ")
        sqlCMD.Append(" WHERE [CityID]=" & biz.CityID.ToString)

        AccessDb.Update(sqlCMD.ToString)
    End Sub

    ''' <summary>
    ''' The DELETE text is sent through GetDataTable, the same call the selects use, and its
    ''' returned table is discarded.
    ''' </summary>
    Public Sub Delete(ByVal CityID As Integer)
        Try
            Dim sqlCMD As New StringBuilder
            sqlCMD.Append("DELETE * FROM [Cities] WHERE ")
            sqlCMD.Append(" [CityID]=" & CityID.ToString)

            AccessDb.GetDataTable(sqlCMD.ToString)
        Catch ex As Exception
            ' A bare Throw passes the original exception to the caller with its stack trace
            ' intact, so the Try block does not change what callers see.
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' WhereSQL is appended verbatim, as in GetCitiesWhere, and every row it matches is removed.
    ''' </summary>
    Public Sub DeleteWhere(ByVal WhereSQL As String)
        Dim sqlCMD As New StringBuilder
        sqlCMD.Append("DELETE * FROM [Cities] WHERE ")
        sqlCMD.Append(WhereSQL)

        AccessDb.GetDataTable(sqlCMD.ToString)
    End Sub

#End Region

#Region "Plural Table Joins"

    ''' <summary>
    ''' Only biz.CityID is read, so a City holding just its key is enough to look up the companies
    ''' that point at it.
    ''' </summary>
    Public Function GetCompanies(ByVal biz As Common.Business.City) As List(Of Common.Business.Company)
        Dim sqlQuery As New StringBuilder
        sqlQuery.Append("SELECT * FROM [Companies] ")
        sqlQuery.Append(" WHERE ")
        sqlQuery.Append(" [Companies].[CityID]=" & biz.CityID.ToString)

        Dim dt As DataTable = AccessDb.GetDataTable(sqlQuery.ToString)
        Dim returnList As New List(Of Common.Business.Company)

        Dim i As Integer = 0
        Dim dr As DataRow
        For i = 0 To dt.Rows.Count - 1
            dr = dt.Rows(i)
            ' Each column is read into a local and then passed to the Company constructor by
            ' position. The argument order in the New call must match that constructor's parameter
            ' order, even though the order of these locals does not matter.
            Dim DistrictID As Integer = dbUtility.NullToZero(dr("DistrictID"))
            Dim Email As String = dbUtility.NullToString(dr("Email"))
            Dim EmployeesSetup As Boolean = dbUtility.NullToBool(dr("EmployeesSetup"))
            Dim FaxNumber As String = dbUtility.NullToString(dr("FaxNumber"))
            Dim FirstDayOfWeekDayID As Integer = dbUtility.NullToZero(dr("FirstDayOfWeekDayID"))
            Dim FirstValidPostingDate As Date = dbUtility.NullToDate(dr("FirstValidPostingDate"))
            Dim LastBackedUpDateTime As Date = dbUtility.NullToDate(dr("LastBackedUpDateTime"))
            Dim LegalName As String = dbUtility.NullToString(dr("LegalName"))
            Dim Logo As String = dbUtility.NullToString(dr("Logo"))
            Dim Name As String = dbUtility.NullToString(dr("Name"))
            Dim Number As String = dbUtility.NullToString(dr("Number"))
            Dim PhoneNumber As String = dbUtility.NullToString(dr("PhoneNumber"))
            Dim PositionsSetup As Boolean = dbUtility.NullToBool(dr("PositionsSetup"))
            Dim PrintZeroLines As Boolean = dbUtility.NullToBool(dr("PrintZeroLines"))
            Dim RestoredByUserID As Integer = dbUtility.NullToZero(dr("RestoredByUserID"))
            Dim RestoredDateTime As Date = dbUtility.NullToDate(dr("RestoredDateTime"))
            Dim SharedDirectory As String = dbUtility.NullToString(dr("SharedDirectory"))
            Dim StartDateTime As Date = dbUtility.NullToDate(dr("StartDateTime"))
            Dim TaxNumber As String = dbUtility.NullToString(dr("TaxNumber"))
            Dim TemplateDirectory As String = dbUtility.NullToString(dr("TemplateDirectory"))
            Dim UseChangeLog As Boolean = dbUtility.NullToBool(dr("UseChangeLog"))
            Dim Website As String = dbUtility.NullToString(dr("Website"))
            Dim ZipCode As String = dbUtility.NullToString(dr("ZipCode"))
            Dim CompanyID As Integer = dbUtility.NullToZero(dr("CompanyID"))
            Dim AccountsSetup As Boolean = dbUtility.NullToBool(dr("AccountsSetup"))
            Dim Address1 As String = dbUtility.NullToString(dr("Address1"))
            Dim Address2 As String = dbUtility.NullToString(dr("Address2"))
            Dim AllowReminders As Boolean = dbUtility.NullToBool(dr("AllowReminders"))
            Dim CityID As Integer = dbUtility.NullToZero(dr("CityID"))
            Dim CompanySetup As Boolean = dbUtility.NullToBool(dr("CompanySetup"))
            Dim CountyID As Integer = dbUtility.NullToZero(dr("CountyID"))
            Dim CustomersSetup As Boolean = dbUtility.NullToBool(dr("CustomersSetup"))
            Dim DateStamp As Date = dbUtility.NullToDate(dr("DateStamp"))
            Dim DepartmentsSetup As Boolean = dbUtility.NullToBool(dr("DepartmentsSetup"))
            ' The arguments follow the local order above, with DistrictID first and CompanyID near
            ' the end, not the column order of the table.
            returnList.Add(New Common.Business.Company(DistrictID, Email, EmployeesSetup, FaxNumber, FirstDayOfWeekDayID, FirstValidPostingDate, LastBackedUpDateTime, LegalName, Logo, Name, Number, PhoneNumber, PositionsSetup, PrintZeroLines, RestoredByUserID, RestoredDateTime, SharedDirectory, StartDateTime, TaxNumber, TemplateDirectory, UseChangeLog, Website, ZipCode, CompanyID, AccountsSetup, Address1, Address2, AllowReminders, CityID, CompanySetup, CountyID, CustomersSetup, DateStamp, DepartmentsSetup))
        Next

        Return returnList
    End Function

    ''' <summary>
    ''' Works like GetCompanies but against Employees, matching on Employees.CityID. A city with no
    ''' employees gives an empty list.
    ''' </summary>
    Public Function GetEmployees(ByVal biz As Common.Business.City) As List(Of Common.Business.Employee)
        Dim sqlQuery As New StringBuilder
        sqlQuery.Append("SELECT * FROM [Employees] ")
        sqlQuery.Append(" WHERE ")
        sqlQuery.Append(" [Employees].[CityID]=" & biz.CityID.ToString)

        Dim dt As DataTable = AccessDb.GetDataTable(sqlQuery.ToString)
        Dim returnList As New List(Of Common.Business.Employee)

        Dim i As Integer = 0
        Dim dr As DataRow
        For i = 0 To dt.Rows.Count - 1
            dr = dt.Rows(i)
            Dim EmployeeID As Integer = dbUtility.NullToZero(dr("EmployeeID"))
            Dim Address1 As String = dbUtility.NullToString(dr("Address1"))
            Dim Address2 As String = dbUtility.NullToString(dr("Address2"))
            Dim Address3 As String = dbUtility.NullToString(dr("Address3"))
            Dim BirthDate As Date = dbUtility.NullToDate(dr("BirthDate"))
            Dim BonusPercent As Integer = dbUtility.NullToZero(dr("BonusPercent"))
            Dim CellPhone As String = dbUtility.NullToString(dr("CellPhone"))
            Dim CityID As Integer = dbUtility.NullToZero(dr("CityID"))
            Dim CodeID As Integer = dbUtility.NullToZero(dr("CodeID"))
            Dim Comments As String = dbUtility.NullToString(dr("Comments"))
            Dim DateStamp As Date = dbUtility.NullToDate(dr("DateStamp"))
            Dim Degrees As String = dbUtility.NullToString(dr("Degrees"))
            Dim DepartmentID As Integer = dbUtility.NullToZero(dr("DepartmentID"))
            Dim DistrictID As Integer = dbUtility.NullToZero(dr("DistrictID"))
            Dim Email1 As String = dbUtility.NullToString(dr("Email1"))
            Dim Email2 As String = dbUtility.NullToString(dr("Email2"))
            Dim Exemptions As Integer = dbUtility.NullToZero(dr("Exemptions"))
            Dim FaxPhone As String = dbUtility.NullToString(dr("FaxPhone"))
            Dim FirstName As String = dbUtility.NullToString(dr("FirstName"))
            Dim GenderTypeID As Integer = dbUtility.NullToZero(dr("GenderTypeID"))
            Dim HireDate As Date = dbUtility.NullToDate(dr("HireDate"))
            Dim HomePhone As String = dbUtility.NullToString(dr("HomePhone"))
            Dim IsHourly As Boolean = dbUtility.NullToBool(dr("IsHourly"))
            Dim IsRehirable As Boolean = dbUtility.NullToBool(dr("IsRehirable"))
            Dim LaborerID As Integer = dbUtility.NullToZero(dr("LaborerID"))
            Dim Languages As String = dbUtility.NullToString(dr("Languages"))
            Dim LastName As String = dbUtility.NullToString(dr("LastName"))
            Dim LocationID As Integer = dbUtility.NullToZero(dr("LocationID"))
            Dim MiddleName As String = dbUtility.NullToString(dr("MiddleName"))
            Dim MobilityTypeID As Integer = dbUtility.NullToZero(dr("MobilityTypeID"))
            Dim Name As String = dbUtility.NullToString(dr("Name"))
            Dim Number As String = dbUtility.NullToString(dr("Number"))
            Dim OfficePhone As String = dbUtility.NullToString(dr("OfficePhone"))
            Dim PlanID As Integer = dbUtility.NullToZero(dr("PlanID"))
            Dim PositionDate As Date = dbUtility.NullToDate(dr("PositionDate"))
            Dim PositionID As Integer = dbUtility.NullToZero(dr("PositionID"))
            Dim ReferenceID As Integer = dbUtility.NullToZero(dr("ReferenceID"))
            Dim ReviewDate As Date = dbUtility.NullToDate(dr("ReviewDate"))
            Dim Salary As Double = dbUtility.NullToZero(dr("Salary"))
            Dim SeparationDate As Date = dbUtility.NullToDate(dr("SeparationDate"))
            Dim StatusID As Integer = dbUtility.NullToZero(dr("StatusID"))
            Dim SupervisorEmployeeID As Integer = dbUtility.NullToZero(dr("SupervisorEmployeeID"))
            Dim TaxNumber As String = dbUtility.NullToString(dr("TaxNumber"))
            Dim VeteranTypeID As Integer = dbUtility.NullToZero(dr("VeteranTypeID"))
            Dim W4StatusID As Integer = dbUtility.NullToZero(dr("W4StatusID"))
            Dim ZipCode As String = dbUtility.NullToString(dr("ZipCode"))
            ' The Employee constructor also takes its arguments by position. Reordering or adding
            ' an argument here needs the same change in that constructor's signature.
            returnList.Add(New Common.Business.Employee(EmployeeID, Address1, Address2, Address3, BirthDate, BonusPercent, CellPhone, CityID, CodeID, Comments, DateStamp, Degrees, DepartmentID, DistrictID, Email1, Email2, Exemptions, FaxPhone, FirstName, GenderTypeID, HireDate, HomePhone, IsHourly, IsRehirable, LaborerID, Languages, LastName, LocationID, MiddleName, MobilityTypeID, Name, Number, OfficePhone, PlanID, PositionDate, PositionID, ReferenceID, ReviewDate, Salary, SeparationDate, StatusID, SupervisorEmployeeID, TaxNumber, VeteranTypeID, W4StatusID, ZipCode))
        Next

        Return returnList
    End Function


#End Region

    ''' <summary>
    ''' Counts rows by loading the whole Cities table through GetDataTable and reading Rows.Count,
    ''' so the full table is fetched each time this is called.
    ''' </summary>
    Public Function Count() As Integer
        Dim sqlQuery As New StringBuilder
        sqlQuery.Append("SELECT * FROM [Cities]")
        Dim dt As DataTable = AccessDb.GetDataTable(sqlQuery.ToString)
        Return dt.Rows.Count
    End Function

End Class

End Namespace
