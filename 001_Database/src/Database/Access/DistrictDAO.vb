Imports System.Text

Namespace Database.Access
    ''' <summary>
    ''' Maps rows of the Districts table to District business objects and to a typed DistrictTable,
    ''' and maps District changes back to the table. Each method builds its SQL as plain text and
    ''' hands it to AccessDb. No state is kept between calls, so the methods can be called in any
    ''' order.
    ''' </summary>
    Public Class DistrictDAO

        ''' <summary>
        ''' Construction only calls InitializeClass, which is empty, so creating a DistrictDAO
        ''' touches no database and cannot fail.
        ''' </summary>
        Public Sub New()
            InitializeClass()
        End Sub

        Private Sub InitializeClass()

        End Sub


        ''' <summary>
        ''' Retrieves a row from the Districts table based on its primary key
        ''' </summary>
        Public Function GetByPrimaryKey(ByVal DistrictID As Int32) As Common.Business.District
            ' Builds a statement such as SELECT * FROM [Districts] WHERE  [DistrictID]=7.
            ' DistrictID is an Int32, so ToString yields only digits and an optional minus sign,
            ' and the value is appended without quotes.
            Dim sql As New StringBuilder

            sql.Append("SELECT * FROM [Districts] WHERE ")


            sql.Append(" [DistrictID]=" + DistrictID.ToString)

            ' AccessDb.GetDataTable runs the statement and returns the result rows. Every read
            ' method in this class goes through this call.
            Dim dt As DataTable = AccessDb.GetDataTable(sql.ToString)

            Dim row As DataRow = Nothing

            ' When no row matches, the method returns Nothing rather than an empty District, so
            ' callers must test the result before using it.
            If dt.Rows.Count = 0 Then Return Nothing

            ' Only the first row is read. Since DistrictID is the key, at most one row is
            ' expected, and any further rows would be ignored.
            row = dt.Rows(0)

            Dim biz As New Common.Business.District

            ' Each column passes through a dbUtility helper chosen by its type before it is
            ' assigned. This column-to-property mapping is repeated in GetDistrictsWhere,
            ' GetDistrictTableWhere and GetAllDistricts, so a new Districts column must be added
            ' in all four places.
            biz.DistrictID = dbUtility.NullToZero(row("DistrictID"))
            biz.CountryID = dbUtility.NullToZero(row("CountryID"))
            biz.Name = dbUtility.NullToString(row("Name"))
            biz.ShortName = dbUtility.NullToString(row("ShortName"))

            Return biz
        End Function

        ''' <summary>
        ''' Retrieves rows from the Districts table based on the specified filter passed-in
        ''' </summary>
        Public Function GetDistrictsWhere(ByVal WhereSQL As String) As List(Of Common.Business.District)
            ' WhereSQL is appended verbatim after WHERE, so it must be a complete condition
            ' without the keyword. For example, [CountryID]=3 gives SELECT * FROM [Districts]
            ' WHERE [CountryID]=3, while an empty string leaves a statement ending in WHERE that
            ' Access cannot parse.
            Dim sql As New StringBuilder

            sql.Append("SELECT * FROM [Districts] WHERE ")

            sql.Append(WhereSQL)

            Dim dt As DataTable = AccessDb.GetDataTable(sql.ToString)

            Dim row As DataRow = Nothing

            ' The list starts empty and is returned even when nothing matches, so callers get an
            ' empty list, never Nothing.
            Dim objist As New List(Of Common.Business.District)

            ' Rows are added in the order the DataTable holds them. The statement has no ORDER BY,
            ' so the query itself fixes no order.
            For i As Integer = 0 To dt.Rows.Count - 1
                row = dt.Rows(i)
                ' A new District is created for every row, so no two list entries share an object.
                Dim biz As New Common.Business.District

                biz.DistrictID = dbUtility.NullToZero(row("DistrictID"))
                biz.CountryID = dbUtility.NullToZero(row("CountryID"))
                biz.Name = dbUtility.NullToString(row("Name"))
                biz.ShortName = dbUtility.NullToString(row("ShortName"))

                objist.Add(biz)
            Next

            Return objist
        End Function

        ''' <summary>
        ''' Retrieves rows from the Districts table based on the specified filter passed-in
        ''' </summary>
        Public Function GetDistrictTableWhere(ByVal WhereSQL As String) As Schema.DistrictTable
            ' Uses the same filter contract as GetDistrictsWhere, but fills a Schema.DistrictTable
            ' instead of a list. Use it where a DataTable-shaped result is needed, for example for
            ' binding.
            Dim sql As New StringBuilder

            sql.Append("SELECT * FROM [Districts] WHERE ")

            sql.Append(WhereSQL)

            Dim dt As DataTable = AccessDb.GetDataTable(sql.ToString)

            Dim row As DataRow = Nothing
            Dim dbrow As Schema.DistrictRow

            Dim objTable As New Schema.DistrictTable

            dbrow = Nothing

            For i As Integer = 0 To dt.Rows.Count - 1
                row = dt.Rows(i)
                ' The row is created from objTable so it has that table's columns. It becomes part
                ' of the returned table only through the AddDistrictRow call below.
                dbrow = objTable.NewDistrictRow

                dbrow.DistrictID = dbUtility.NullToZero(row("DistrictID"))
                dbrow.CountryID = dbUtility.NullToZero(row("CountryID"))
                dbrow.Name = dbUtility.NullToString(row("Name"))
                dbrow.ShortName = dbUtility.NullToString(row("ShortName"))

                ' Without this call the filled row would be left out of the table; with no
                ' matching rows, objTable is returned with no rows.
                objTable.AddDistrictRow(dbrow)
            Next

            Return objTable
        End Function

        ''' <summary>
        ''' Retreives all records from the Districts table
        ''' </summary>
        Public Function GetAllDistricts() As List(Of Common.Business.District)
            ' Same mapping as GetDistrictsWhere but with no WHERE clause, so every District is
            ' loaded. An empty table yields an empty list.
            Dim sql As New StringBuilder

            sql.Append("SELECT * FROM [Districts]")

            Dim dt As DataTable = AccessDb.GetDataTable(sql.ToString)

            Dim row As DataRow = Nothing

            Dim objist As New List(Of Common.Business.District)

            For i As Integer = 0 To dt.Rows.Count - 1
                row = dt.Rows(i)
                Dim biz As New Common.Business.District

                biz.DistrictID = dbUtility.NullToZero(row("DistrictID"))
                biz.CountryID = dbUtility.NullToZero(row("CountryID"))
                biz.Name = dbUtility.NullToString(row("Name"))
                biz.ShortName = dbUtility.NullToString(row("ShortName"))

                objist.Add(biz)
            Next

            Return objist
        End Function


        ''' <summary>
        ''' Inserts a row into the Districts table. Returns new identity value (if available)
        ''' </summary>
        Public Function Insert(ByVal biz As Common.Business.District) As Integer
            ' Builds a statement such as INSERT INTO [Districts] ( [CountryID], [Name],
            ' [ShortName] ) VALUES ( '3', "North", "N"). DistrictID is left out of the column
            ' list, so the database assigns it.
            Dim sql As New StringBuilder
            Dim result As Integer

            sql.Append("INSERT INTO [Districts] ( ")

            sql.Append("[CountryID], ")
            sql.Append("[Name], ")
            sql.Append("[ShortName] ")

            sql.Append(") VALUES ( ")


            ' CountryID is written as a single-quoted literal, so CountryID 3 becomes '3'. Access
            ' converts the literal to the column's type when it stores it.
            sql.Append("'" + biz.CountryID.ToString + "'")
            sql.Append(", ")


            ' Text values are delimited with double quotes, which Access SQL accepts for strings.
            ' Each embedded double quote is doubled so it stays inside the literal: Big "A"
            ' becomes "Big ""A""". Name must not be Nothing, because ToString is called on it.
            sql.Append("""" + biz.Name.ToString.Replace("""", """""") + """")
            sql.Append(", ")


            ' ShortName follows the same quoting rule as Name and must also be set.
            sql.Append("""" + biz.ShortName.ToString.Replace("""", """""") + """")

            sql.Append(")")

            ' The integer from AccessDb.Insert is passed straight back to the caller. Per the
            ' method summary, it is the new identity value when one is available, which a caller
            ' can store in biz.DistrictID before calling Update.
            result = AccessDb.Insert(sql.ToString, True)

            Return result
        End Function

        ''' <summary>
        ''' Updates a record in the Districts table.
        ''' </summary>
        Public Sub Update(ByVal biz As Common.Business.District)
            ' Builds a statement such as UPDATE [Districts]  SET  [CountryID]='3',
            ' [Name]="North",  [ShortName]="N"  WHERE [DistrictID]=7. All three non-key columns
            ' are overwritten from biz, so biz must be fully populated, not only the changed
            ' fields.
            Dim sql As New StringBuilder

            sql.Append("UPDATE [Districts] ")

            sql.Append(" SET ")


            sql.Append(" [CountryID]='" + biz.CountryID.ToString + "', ")


            ' Name and ShortName use the same double-quote delimiting and doubling as Insert, and
            ' both must not be Nothing.
            sql.Append(" [Name]=""" + biz.Name.ToString.Replace("""", """""") + """, ")


            ' The trailing space keeps the closing quote apart from the WHERE clause appended
            ' next.
            sql.Append(" [ShortName]=""" + biz.ShortName.ToString.Replace("""", """""") + """ ")


            ' biz.DistrictID selects the row. If no row has that ID the statement changes nothing,
            ' and the method returns without any sign of this.
            sql.Append(" WHERE [DistrictID]=" + biz.DistrictID.ToString)

            AccessDb.Update(sql.ToString)
        End Sub

        ''' <summary>
        ''' Delete a record from the Districts table by its primary key
        ''' </summary>    
        Public Sub Delete(ByVal DistrictID As Int32)
            ' Catching and then using Throw alone rethrows the same exception with its stack
            ' trace, so callers see whatever AccessDb raised.
            Try
                Dim sql As New StringBuilder

                ' Builds a statement such as DELETE * FROM [Districts] WHERE  [DistrictID]=7,
                ' using the DELETE * form that Access accepts.
                sql.Append("DELETE * FROM [Districts] WHERE ")


                sql.Append(" [DistrictID]=" + DistrictID.ToString)

                ' The statement is run through GetDataTable, the same call the reads use, and the
                ' returned table is not kept.
                AccessDb.GetDataTable(sql.ToString)
            Catch ex As Exception
                Throw
            End Try
        End Sub

        ''' <summary>
        ''' Deletes rows from the Districts table based on the specified filter passed-in
        ''' </summary>
        Public Sub DeleteWhere(ByVal WhereSQL As String)
            ' Takes the same WhereSQL contract as GetDistrictsWhere and removes every row that
            ' matches. A filter like [CountryID]=3 deletes all districts of that country in one
            ' statement.
            Dim sql As New StringBuilder

            sql.Append("DELETE * FROM [Districts] WHERE ")

            sql.Append(WhereSQL)

            ' As in Delete, the statement runs through GetDataTable and its result is not used.
            AccessDb.GetDataTable(sql.ToString)
        End Sub

        ''' <summary>
        ''' Retrieves rows from the Companies table based on a join to the Districts table.
        ''' </summary>
        Public Function GetCompanies(ByVal biz As Common.Business.District) As List(Of Common.Business.Company)
            ' Only biz.DistrictID is read, so a District holding just its key is enough. The
            ' locals declared here are overwritten for every row before the constructor call, so
            ' no value carries over from one company to the next.
            Dim sql As New StringBuilder
            Dim row As DataRow = Nothing
            Dim CompanyID As Int32
            Dim DistrictID As Int32
            Dim Email As String
            Dim EmployeesSetup As Boolean
            Dim FaxNumber As String
            Dim FirstDayOfWeekDayID As Int32
            Dim FirstValidPostingDate As DateTime
            Dim LastBackedUpDateTime As DateTime
            Dim LegalName As String
            Dim Logo As String
            Dim Name As String
            Dim Number As String
            Dim PhoneNumber As String
            Dim PositionsSetup As Boolean
            Dim PrintZeroLines As Boolean
            Dim RestoredByUserID As Int32
            Dim RestoredDateTime As DateTime
            Dim SharedDirectory As String
            Dim StartDateTime As DateTime
            Dim TaxNumber As String
            Dim TemplateDirectory As String
            Dim UseChangeLog As Boolean
            Dim Website As String
            Dim ZipCode As String

            Dim AccountsSetup As Boolean
            Dim Address1 As String
            Dim Address2 As String
            Dim AllowReminders As Boolean
            Dim CityID As Int32
            Dim CompanySetup As Boolean
            Dim CountyID As Int32
            Dim CustomersSetup As Boolean
            Dim DateStamp As DateTime
            Dim DepartmentsSetup As Boolean

            ' The query reads only the Companies table, filtered on its own DistrictID column.
            ' District 7 gives SELECT * FROM [Companies]  WHERE  [Companies].[DistrictID]=7.
            sql.Append("SELECT * FROM [Companies] ")

            sql.Append(" WHERE ")
            sql.Append(" [Companies].[DistrictID]=" + biz.DistrictID.ToString)


            Dim dt As DataTable = AccessDb.GetDataTable(sql.ToString)

            Dim objist As New List(Of Common.Business.Company)

            For i As Int32 = 0 To dt.Rows.Count - 1
                row = dt.Rows(i)

                ' Values are fetched by column name, so the order of columns in the Companies
                ' table does not matter. A column missing from the table would make row() throw.
                DistrictID = dbUtility.NullToZero(row("DistrictID"))
                Email = dbUtility.NullToString(row("Email"))
                EmployeesSetup = dbUtility.NullToBool(row("EmployeesSetup"))
                FaxNumber = dbUtility.NullToString(row("FaxNumber"))
                FirstDayOfWeekDayID = dbUtility.NullToZero(row("FirstDayOfWeekDayID"))
                ' Date columns go through NullToDate, and Boolean columns use NullToBool, matching
                ' each local's declared type.
                FirstValidPostingDate = dbUtility.NullToDate(row("FirstValidPostingDate"))
                LastBackedUpDateTime = dbUtility.NullToDate(row("LastBackedUpDateTime"))
                LegalName = dbUtility.NullToString(row("LegalName"))
                Logo = dbUtility.NullToString(row("Logo"))
                Name = dbUtility.NullToString(row("Name"))
                Number = dbUtility.NullToString(row("Number"))
                PhoneNumber = dbUtility.NullToString(row("PhoneNumber"))
                PositionsSetup = dbUtility.NullToBool(row("PositionsSetup"))
                PrintZeroLines = dbUtility.NullToBool(row("PrintZeroLines"))
                RestoredByUserID = dbUtility.NullToZero(row("RestoredByUserID"))
                RestoredDateTime = dbUtility.NullToDate(row("RestoredDateTime"))
                SharedDirectory = dbUtility.NullToString(row("SharedDirectory"))
                StartDateTime = dbUtility.NullToDate(row("StartDateTime"))
                TaxNumber = dbUtility.NullToString(row("TaxNumber"))
                TemplateDirectory = dbUtility.NullToString(row("TemplateDirectory"))
                UseChangeLog = dbUtility.NullToBool(row("UseChangeLog"))
                Website = dbUtility.NullToString(row("Website"))
                ZipCode = dbUtility.NullToString(row("ZipCode"))
                CompanyID = dbUtility.NullToZero(row("CompanyID"))
                AccountsSetup = dbUtility.NullToBool(row("AccountsSetup"))
                Address1 = dbUtility.NullToString(row("Address1"))
                Address2 = dbUtility.NullToString(row("Address2"))
                AllowReminders = dbUtility.NullToBool(row("AllowReminders"))
                CityID = dbUtility.NullToZero(row("CityID"))
                CompanySetup = dbUtility.NullToBool(row("CompanySetup"))
                CountyID = dbUtility.NullToZero(row("CountyID"))
                CustomersSetup = dbUtility.NullToBool(row("CustomersSetup"))
                DateStamp = dbUtility.NullToDate(row("DateStamp"))
                DepartmentsSetup = dbUtility.NullToBool(row("DepartmentsSetup"))


                ' Arguments are positional and must follow Company's constructor order exactly,
                ' with DistrictID first and CompanyID in 24th place. Many neighbours share a type
                ' (String, Boolean, DateTime), so a swapped pair would still compile and would put
                ' values in the wrong properties.
                objist.Add(New Common.Business.Company(DistrictID, Email, EmployeesSetup, _
                      FaxNumber, FirstDayOfWeekDayID, FirstValidPostingDate, LastBackedUpDateTime, _
                      LegalName, Logo, Name, Number, PhoneNumber, PositionsSetup, PrintZeroLines, _
                      RestoredByUserID, RestoredDateTime, SharedDirectory, StartDateTime, TaxNumber, _
                      TemplateDirectory, UseChangeLog, Website, ZipCode, CompanyID, AccountsSetup, _
                      Address1, Address2, AllowReminders, CityID, CompanySetup, CountyID, CustomersSetup, _
                      DateStamp, DepartmentsSetup))
            Next

            Return objist
        End Function

        ''' <summary>
        ''' Retrieves rows from the Applicants table based on a join to the Districts table.
        ''' </summary>
        Public Function GetApplicants(ByVal biz As Common.Business.District) As List(Of Common.Business.Applicant)
            ' Like GetCompanies, only biz.DistrictID is used, and the locals are reassigned for
            ' every row before the Applicant is built.
            Dim sql As New StringBuilder
            Dim row As DataRow = Nothing
            Dim ApplicantID As Int32
            Dim Address1 As String
            Dim Address2 As String
            Dim Address3 As String
            Dim ApplicationDate As DateTime
            Dim BirthDate As DateTime
            Dim CellPhone As String
            Dim City As String
            Dim CodeID As Int32
            Dim Comments As String
            Dim DateHired As DateTime
            Dim DateStamp As DateTime
            Dim Degrees As String
            Dim DistrictID As Int32
            Dim Email As String
            Dim Exemptions As Int32
            Dim FaxPhone As String
            Dim FirstName As String
            Dim GenderTypeID As Int32
            Dim HomePhone As String
            Dim IsMobile As Boolean
            Dim Languages As String
            Dim LastName As String
            Dim MiddleName As String
            Dim Name As String
            Dim OfficePhone As String
            Dim ReferenceID As Int32
            Dim TaxNumber As String
            Dim VeteranTypeID As Int32
            Dim Wages As Double
            Dim Zip As String

            ' Reads the Applicants table, filtered on its DistrictID column. District 7 gives
            ' SELECT * FROM [Applicants]  WHERE  [Applicants].[DistrictID]=7.
            sql.Append("SELECT * FROM [Applicants] ")

            sql.Append(" WHERE ")
            sql.Append(" [Applicants].[DistrictID]=" + biz.DistrictID.ToString)


            Dim dt As DataTable = AccessDb.GetDataTable(sql.ToString)

            Dim objist As New List(Of Common.Business.Applicant)

            For i As Int32 = 0 To dt.Rows.Count - 1
                row = dt.Rows(i)

                ' Every column read here has a matching local and constructor argument. Adding an
                ' Applicants column means changing the declaration, this block and the constructor
                ' call together.
                ApplicantID = dbUtility.NullToZero(row("ApplicantID"))
                Address1 = dbUtility.NullToString(row("Address1"))
                Address2 = dbUtility.NullToString(row("Address2"))
                Address3 = dbUtility.NullToString(row("Address3"))
                ApplicationDate = dbUtility.NullToDate(row("ApplicationDate"))
                BirthDate = dbUtility.NullToDate(row("BirthDate"))
                CellPhone = dbUtility.NullToString(row("CellPhone"))
                City = dbUtility.NullToString(row("City"))
                CodeID = dbUtility.NullToZero(row("CodeID"))
                Comments = dbUtility.NullToString(row("Comments"))
                DateHired = dbUtility.NullToDate(row("DateHired"))
                DateStamp = dbUtility.NullToDate(row("DateStamp"))
                Degrees = dbUtility.NullToString(row("Degrees"))
                DistrictID = dbUtility.NullToZero(row("DistrictID"))
                Email = dbUtility.NullToString(row("Email"))
                Exemptions = dbUtility.NullToZero(row("Exemptions"))
                FaxPhone = dbUtility.NullToString(row("FaxPhone"))
                FirstName = dbUtility.NullToString(row("FirstName"))
                GenderTypeID = dbUtility.NullToZero(row("GenderTypeID"))
                HomePhone = dbUtility.NullToString(row("HomePhone"))
                IsMobile = dbUtility.NullToBool(row("IsMobile"))
                Languages = dbUtility.NullToString(row("Languages"))
                LastName = dbUtility.NullToString(row("LastName"))
                MiddleName = dbUtility.NullToString(row("MiddleName"))
                Name = dbUtility.NullToString(row("Name"))
                OfficePhone = dbUtility.NullToString(row("OfficePhone"))
                ReferenceID = dbUtility.NullToZero(row("ReferenceID"))
                TaxNumber = dbUtility.NullToString(row("TaxNumber"))
                VeteranTypeID = dbUtility.NullToZero(row("VeteranTypeID"))
                Wages = dbUtility.NullToZero(row("Wages"))
                Zip = dbUtility.NullToString(row("Zip"))


                ' Here ApplicantID comes first, unlike Company, where the key is near the end. The
                ' order must follow Applicant's constructor, and same-typed neighbours such as
                ' Address1 to Address3 or the phone numbers would compile even if swapped.
                objist.Add(New Common.Business.Applicant(ApplicantID, Address1, _
                      Address2, Address3, ApplicationDate, BirthDate, CellPhone, _
                      City, CodeID, Comments, DateHired, DateStamp, Degrees, _
                      DistrictID, Email, Exemptions, FaxPhone, FirstName, GenderTypeID, _
                      HomePhone, IsMobile, Languages, LastName, MiddleName, Name, _
                      OfficePhone, ReferenceID, TaxNumber, VeteranTypeID, Wages, Zip))
            Next

            Return objist
        End Function

        ''' <summary>
        ''' Retrieves rows from the Employees table based on a join to the Districts table.
        ''' </summary>
        Public Function GetEmployees(ByVal biz As Common.Business.District) As List(Of Common.Business.Employee)
            ' Like the other child lookups, only biz.DistrictID is used, and one set of locals is
            ' reused for every row.
            Dim sql As New StringBuilder
            Dim row As DataRow = Nothing
            Dim EmployeeID As Int32
            Dim Address1 As String
            Dim Address2 As String
            Dim Address3 As String
            Dim BirthDate As DateTime
            Dim BonusPercent As Int32
            Dim CellPhone As String
            Dim CityID As Int32
            Dim CodeID As Int32
            Dim Comments As String
            Dim DateStamp As DateTime
            Dim Degrees As String
            Dim DepartmentID As Int32
            Dim DistrictID As Int32
            Dim Email1 As String
            Dim Email2 As String
            Dim Exemptions As Int32
            Dim FaxPhone As String
            Dim FirstName As String
            Dim GenderTypeID As Int32
            Dim HireDate As DateTime
            Dim HomePhone As String
            Dim IsHourly As Boolean
            Dim IsRehirable As Boolean
            Dim LaborerID As Int32
            Dim Languages As String
            Dim LastName As String
            Dim LocationID As Int32
            Dim MiddleName As String
            Dim MobilityTypeID As Int32
            Dim Name As String
            Dim Number As String
            Dim OfficePhone As String
            Dim PlanID As Int32
            Dim PositionDate As DateTime
            Dim PositionID As Int32
            Dim ReferenceID As Int32
            Dim ReviewDate As DateTime
            Dim Salary As Double
            Dim SeparationDate As DateTime
            Dim StatusID As Int32
            Dim SupervisorEmployeeID As Int32
            Dim TaxNumber As String
            Dim VeteranTypeID As Int32
            Dim W4StatusID As Int32
            Dim ZipCode As String

            ' Reads the Employees table, filtered on its DistrictID column. District 7 gives
            ' SELECT * FROM [Employees]  WHERE  [Employees].[DistrictID]=7.
            sql.Append("SELECT * FROM [Employees] ")

            sql.Append(" WHERE ")
            sql.Append(" [Employees].[DistrictID]=" + biz.DistrictID.ToString)


            Dim dt As DataTable = AccessDb.GetDataTable(sql.ToString)

            Dim objist As New List(Of Common.Business.Employee)

            For i As Int32 = 0 To dt.Rows.Count - 1
                row = dt.Rows(i)

                ' Every column read here has a matching local and constructor argument. Adding an
                ' Employees column means changing the declaration, this block and the constructor
                ' call together.
                EmployeeID = dbUtility.NullToZero(row("EmployeeID"))
                Address1 = dbUtility.NullToString(row("Address1"))
                Address2 = dbUtility.NullToString(row("Address2"))
                Address3 = dbUtility.NullToString(row("Address3"))
                BirthDate = dbUtility.NullToDate(row("BirthDate"))
                BonusPercent = dbUtility.NullToZero(row("BonusPercent"))
                CellPhone = dbUtility.NullToString(row("CellPhone"))
                CityID = dbUtility.NullToZero(row("CityID"))
                CodeID = dbUtility.NullToZero(row("CodeID"))
                Comments = dbUtility.NullToString(row("Comments"))
                DateStamp = dbUtility.NullToDate(row("DateStamp"))
                Degrees = dbUtility.NullToString(row("Degrees"))
                DepartmentID = dbUtility.NullToZero(row("DepartmentID"))
                DistrictID = dbUtility.NullToZero(row("DistrictID"))
                Email1 = dbUtility.NullToString(row("Email1"))
                Email2 = dbUtility.NullToString(row("Email2"))
                Exemptions = dbUtility.NullToZero(row("Exemptions"))
                FaxPhone = dbUtility.NullToString(row("FaxPhone"))
                FirstName = dbUtility.NullToString(row("FirstName"))
                GenderTypeID = dbUtility.NullToZero(row("GenderTypeID"))
                HireDate = dbUtility.NullToDate(row("HireDate"))
                HomePhone = dbUtility.NullToString(row("HomePhone"))
                IsHourly = dbUtility.NullToBool(row("IsHourly"))
                IsRehirable = dbUtility.NullToBool(row("IsRehirable"))
                LaborerID = dbUtility.NullToZero(row("LaborerID"))
                Languages = dbUtility.NullToString(row("Languages"))
                LastName = dbUtility.NullToString(row("LastName"))
                LocationID = dbUtility.NullToZero(row("LocationID"))
                MiddleName = dbUtility.NullToString(row("MiddleName"))
                MobilityTypeID = dbUtility.NullToZero(row("MobilityTypeID"))
                Name = dbUtility.NullToString(row("Name"))
                Number = dbUtility.NullToString(row("Number"))
                OfficePhone = dbUtility.NullToString(row("OfficePhone"))
                PlanID = dbUtility.NullToZero(row("PlanID"))
                PositionDate = dbUtility.NullToDate(row("PositionDate"))
                PositionID = dbUtility.NullToZero(row("PositionID"))
                ReferenceID = dbUtility.NullToZero(row("ReferenceID"))
                ReviewDate = dbUtility.NullToDate(row("ReviewDate"))
                Salary = dbUtility.NullToZero(row("Salary"))
                SeparationDate = dbUtility.NullToDate(row("SeparationDate"))
                StatusID = dbUtility.NullToZero(row("StatusID"))
                SupervisorEmployeeID = dbUtility.NullToZero(row("SupervisorEmployeeID"))
                TaxNumber = dbUtility.NullToString(row("TaxNumber"))
                VeteranTypeID = dbUtility.NullToZero(row("VeteranTypeID"))
                W4StatusID = dbUtility.NullToZero(row("W4StatusID"))
                ZipCode = dbUtility.NullToString(row("ZipCode"))


                ' All 46 values are passed by position in Employee's constructor order, starting
                ' with EmployeeID and ending with ZipCode. Long same-typed runs such as Email1 and
                ' Email2, or the many Int32 IDs, would compile even if reordered.
                objist.Add(New Common.Business.Employee(EmployeeID, Address1, _
                      Address2, Address3, BirthDate, BonusPercent, CellPhone, _
                      CityID, CodeID, Comments, DateStamp, Degrees, DepartmentID, _
                      DistrictID, Email1, Email2, Exemptions, FaxPhone, FirstName, _
                      GenderTypeID, HireDate, HomePhone, IsHourly, IsRehirable, _
                      LaborerID, Languages, LastName, LocationID, MiddleName, _
                      MobilityTypeID, Name, Number, OfficePhone, PlanID, PositionDate, _
                      PositionID, ReferenceID, ReviewDate, Salary, SeparationDate, _
                      StatusID, SupervisorEmployeeID, TaxNumber, VeteranTypeID, _
                      W4StatusID, ZipCode))
            Next

            Return objist
        End Function

        ''' <summary>
        ''' Returns count of records from the Districts table
        ''' </summary>
        Public Function Count() As Integer
            ' Counts by loading every row of Districts with SELECT * and returning the number of
            ' rows. An empty table gives 0, and the work grows with the size of the table.
            Dim sql As New StringBuilder

            sql.Append("SELECT * FROM [Districts]")

            Dim dt As DataTable = AccessDb.GetDataTable(sql.ToString)

            Return dt.Rows.Count
        End Function


    End Class
End Namespace
