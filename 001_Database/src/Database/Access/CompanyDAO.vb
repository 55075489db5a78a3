Imports Common
Imports Common.Business
Imports Schema
Imports Database.dbUtility
Imports System.Text

Namespace Database.Access

    '<summary>
    'The data access object class designed to operate with the Access database.
    '</summary>
    Public Class CompanyDAO

        ''' <summary>
        ''' The instance keeps no fields of its own, so every method below builds its SQL from its
        ''' arguments alone and sends it through the shared AccessDb helper; one instance can be
        ''' reused for any number of calls in any order.
        ''' </summary>
        Public Sub New()
            InitializeClass()
        End Sub

        ''' <summary>
        ''' Called only from the constructor and has no body; there is no per-instance setup that
        ''' any method below depends on.
        ''' </summary>
        Private Sub InitializeClass()
        End Sub

        '<summary>
        'Returns a Company object filled with data based on the primary key.
        '</summary>
        '<param name="CompanyID">Primary Key of the Companies table.</param>
        '<remarks>
        'ExtendedPropertiesCollection is not affected by this method.
        '</remarks>
        Public Function GetByPrimaryKey(ByVal CompanyID As Integer) As Company
            ' Format the where clause
            Dim sql As New StringBuilder
            ' The integer key is appended with ToString, so a CompanyID of 7 produces the text
            ' SELECT * FROM [Companies] WHERE  [CompanyID]=7, with the two spaces coming from the
            ' end of this fragment and the start of the next.
            sql.Append("SELECT * FROM [Companies] WHERE ")
            sql.Append(" [CompanyID]=" & CompanyID.ToString)
            ' Every row and column matching the key comes back in one DataTable; the mapping below
            ' reads columns by name, so their position in the table does not matter.
            Dim dt As DataTable = AccessDb.GetDataTable(sql.ToString)
            Dim row As DataRow = Nothing
            ' Only the first row is used. If the key matches nothing, DataRowCollection indexing
            ' throws IndexOutOfRangeException instead of returning Nothing, so callers must pass a
            ' key that exists or handle that exception.
            row = dt.Rows(0)
            ' Create a new instance of this business object.
            Dim biz As New Company

            ' Fill the business object with values from the datasource.
            biz.DistrictID = _
                dbUtility.NullToZero(row("DistrictID"))
            ' Columns are read by name through the DataRow string indexer, which throws
            ' ArgumentException if a column is renamed or dropped in Companies, so a schema change
            ' surfaces here as soon as the first company is loaded.
            biz.Email = _
                dbUtility.NullToString(row("Email"))
            biz.EmployeesSetup = _
                dbUtility.NullToBool(row("EmployeesSetup"))
            biz.FaxNumber = _
                dbUtility.NullToString(row("FaxNumber"))
            biz.FirstDayOfWeekDayID = _
                dbUtility.NullToZero(row("FirstDayOfWeekDayID"))
            biz.FirstValidPostingDate = _
                dbUtility.NullToDate(row("FirstValidPostingDate"))
            biz.LastBackedUpDateTime = _
                dbUtility.NullToDate(row("LastBackedUpDateTime"))
            biz.LegalName = _
                dbUtility.NullToString(row("LegalName"))
            biz.Logo = _
                dbUtility.NullToString(row("Logo"))
            biz.Name = _
                dbUtility.NullToString(row("Name"))
            biz.Number = _
                dbUtility.NullToString(row("Number"))
            biz.PhoneNumber = _
                dbUtility.NullToString(row("PhoneNumber"))
            biz.PositionsSetup = _
                dbUtility.NullToBool(row("PositionsSetup"))
            biz.PrintZeroLines = _
                dbUtility.NullToBool(row("PrintZeroLines"))
            biz.RestoredByUserID = _
                dbUtility.NullToZero(row("RestoredByUserID"))
            biz.RestoredDateTime = _
                dbUtility.NullToDate(row("RestoredDateTime"))
            biz.SharedDirectory = _
                dbUtility.NullToString(row("SharedDirectory"))
            biz.StartDateTime = _
                dbUtility.NullToDate(row("StartDateTime"))
            biz.TaxNumber = _
                dbUtility.NullToString(row("TaxNumber"))
            biz.TemplateDirectory = _
                dbUtility.NullToString(row("TemplateDirectory"))
            biz.UseChangeLog = _
                dbUtility.NullToBool(row("UseChangeLog"))
            biz.Website = _
                dbUtility.NullToString(row("Website"))
            biz.ZipCode = _
                dbUtility.NullToString(row("ZipCode"))
            ' CompanyID is copied back from the row like any other column; Update uses it in its
            ' WHERE clause and GetLocations uses it to find child rows, so an object built without
            ' it cannot be written back to the same record.
            biz.CompanyID = _
                dbUtility.NullToZero(row("CompanyID"))
            biz.AccountsSetup = _
                dbUtility.NullToBool(row("AccountsSetup"))
            biz.Address1 = _
                dbUtility.NullToString(row("Address1"))
            biz.Address2 = _
                dbUtility.NullToString(row("Address2"))
            biz.AllowReminders = _
                dbUtility.NullToBool(row("AllowReminders"))
            biz.CityID = _
                dbUtility.NullToZero(row("CityID"))
            biz.CompanySetup = _
                dbUtility.NullToBool(row("CompanySetup"))
            biz.CountyID = _
                dbUtility.NullToZero(row("CountyID"))
            biz.CustomersSetup = _
                dbUtility.NullToBool(row("CustomersSetup"))
            biz.DateStamp = _
                dbUtility.NullToDate(row("DateStamp"))
            biz.DepartmentsSetup = _
                dbUtility.NullToBool(row("DepartmentsSetup"))
            ' Each call returns a new Company built from the current row, so changes made to it
            ' stay in memory until Update is called.
            Return biz
        End Function

        '<summary>
        'Returns a List(Of Company) with Company objects filled with the results of the where clause.
        '</summary>
        '<param name="WhereSQL">Custom SQL where clause.</param>
        '<remarks>
        'ExtendedPropertiesCollection is not affected by this method.
        '</remarks>
        Public Function GetCompaniesWhere(ByVal WhereSQL As String) As List(Of Company)
            ' Format the where clause
            Dim sql As New StringBuilder
            ' The caller's text follows WHERE directly, so a condition such as [CityID]=3 gives
            ' SELECT * FROM [Companies] WHERE [CityID]=3. An empty string leaves the statement
            ' ending in WHERE, which the database will not parse.
            sql.Append("SELECT * FROM [Companies] WHERE ")
            ' WhereSQL must use Access SQL syntax and the bracketed Companies column names,
            ' because it is sent to the database exactly as given.
            sql.Append(WhereSQL)
            Dim dt As DataTable = AccessDb.GetDataTable(sql.ToString)
            Dim row As DataRow = Nothing
            Dim dcc As New List(Of Company)
            ' Create a new instance of this business object for each row in the table.
            Dim i As Integer
            ' With zero matching rows the loop body never runs and an empty list is returned. This
            ' differs from GetByPrimaryKey, which throws when nothing matches.
            For i = 0 To dt.Rows.Count - 1
                row = dt.Rows(i)
                ' A new Company is created for each row so list entries never share state; the
                ' mapping that follows repeats GetByPrimaryKey field for field, and any new column
                ' has to be added to all four mappings as well as to Insert and Update.
                Dim biz As New Company

                ' Fill the business object with values from the datasource.
                biz.DistrictID = _
                    dbUtility.NullToZero(row("DistrictID"))
                biz.Email = _
                    dbUtility.NullToString(row("Email"))
                biz.EmployeesSetup = _
                    dbUtility.NullToBool(row("EmployeesSetup"))
                biz.FaxNumber = _
                    dbUtility.NullToString(row("FaxNumber"))
                biz.FirstDayOfWeekDayID = _
                    dbUtility.NullToZero(row("FirstDayOfWeekDayID"))
                biz.FirstValidPostingDate = _
                    dbUtility.NullToDate(row("FirstValidPostingDate"))
                biz.LastBackedUpDateTime = _
                    dbUtility.NullToDate(row("LastBackedUpDateTime"))
                biz.LegalName = _
                    dbUtility.NullToString(row("LegalName"))
                biz.Logo = _
                    dbUtility.NullToString(row("Logo"))
                biz.Name = _
                    dbUtility.NullToString(row("Name"))
                biz.Number = _
                    dbUtility.NullToString(row("Number"))
                biz.PhoneNumber = _
                    dbUtility.NullToString(row("PhoneNumber"))
                biz.PositionsSetup = _
                    dbUtility.NullToBool(row("PositionsSetup"))
                biz.PrintZeroLines = _
                    dbUtility.NullToBool(row("PrintZeroLines"))
                biz.RestoredByUserID = _
                    dbUtility.NullToZero(row("RestoredByUserID"))
                biz.RestoredDateTime = _
                    dbUtility.NullToDate(row("RestoredDateTime"))
                biz.SharedDirectory = _
                    dbUtility.NullToString(row("SharedDirectory"))
                biz.StartDateTime = _
                    dbUtility.NullToDate(row("StartDateTime"))
                biz.TaxNumber = _
                    dbUtility.NullToString(row("TaxNumber"))
                biz.TemplateDirectory = _
                    dbUtility.NullToString(row("TemplateDirectory"))
                biz.UseChangeLog = _
                    dbUtility.NullToBool(row("UseChangeLog"))
                biz.Website = _
                    dbUtility.NullToString(row("Website"))
                biz.ZipCode = _
                    dbUtility.NullToString(row("ZipCode"))
                ' CompanyID sits in the middle of the list rather than first; the order of these
                ' assignments has no effect because each one reads a named column.
                biz.CompanyID = _
                    dbUtility.NullToZero(row("CompanyID"))
                biz.AccountsSetup = _
                    dbUtility.NullToBool(row("AccountsSetup"))
                biz.Address1 = _
                    dbUtility.NullToString(row("Address1"))
                biz.Address2 = _
                    dbUtility.NullToString(row("Address2"))
                biz.AllowReminders = _
                    dbUtility.NullToBool(row("AllowReminders"))
                biz.CityID = _
                    dbUtility.NullToZero(row("CityID"))
                biz.CompanySetup = _
                    dbUtility.NullToBool(row("CompanySetup"))
                biz.CountyID = _
                    dbUtility.NullToZero(row("CountyID"))
                biz.CustomersSetup = _
                    dbUtility.NullToBool(row("CustomersSetup"))
                biz.DateStamp = _
                    dbUtility.NullToDate(row("DateStamp"))
                biz.DepartmentsSetup = _
                    dbUtility.NullToBool(row("DepartmentsSetup"))
                ' Companies are added in the order the DataTable returns them. The statement has
                ' no ORDER BY, so callers should not depend on that order.
                dcc.Add(biz)
            Next
            ' Returns a list that may be empty but is never Nothing.
            Return dcc
        End Function

        '<summary>
        'Returns a populated CompanyTable(Of CompanyRow).
        '</summary>
        '<param name="WhereSQL">Custom SQL where clause.</param>
        '<remarks>
        'ExtendedPropertiesCollection is not affected by this method.
        '</remarks>
        Public Function GetCompanyTableWhere(ByVal WhereSQL As String) As CompanyTable
            ' Format the where clause
            Dim sql As New StringBuilder
            ' The same WHERE text as GetCompaniesWhere is used here, but the result goes into the
            ' CompanyTable schema type instead of into Company objects, which suits callers that
            ' bind to tables.
            sql.Append("SELECT * FROM [Companies] WHERE ")
            sql.Append(WhereSQL)
            Dim dt As DataTable = AccessDb.GetDataTable(sql.ToString)
            Dim row As DataRow = Nothing
            ' dtc starts empty and gets one CompanyRow for each source row, so its row count
            ' matches the number of rows the query returned.
            Dim dtc As New CompanyTable
            Dim dc As CompanyRow = Nothing
            ' Create a new instance of this business object for each row in the table.
            Dim i As Integer
            For i = 0 To dt.Rows.Count - 1
                row = dt.Rows(i)
                ' Each row comes from dtc's own NewCompanyRow so it carries the table's columns.
                ' It is filled completely before AddCompanyRow attaches it at the end of the
                ' iteration.
                dc = dtc.NewCompanyRow

                ' Fill the business object with values from the datasource.
                dc.DistrictID = _
                    dbUtility.NullToZero(row("DistrictID"))
                dc.Email = _
                    dbUtility.NullToString(row("Email"))
                dc.EmployeesSetup = _
                    dbUtility.NullToBool(row("EmployeesSetup"))
                dc.FaxNumber = _
                    dbUtility.NullToString(row("FaxNumber"))
                dc.FirstDayOfWeekDayID = _
                    dbUtility.NullToZero(row("FirstDayOfWeekDayID"))
                dc.FirstValidPostingDate = _
                    dbUtility.NullToDate(row("FirstValidPostingDate"))
                dc.LastBackedUpDateTime = _
                    dbUtility.NullToDate(row("LastBackedUpDateTime"))
                dc.LegalName = _
                    dbUtility.NullToString(row("LegalName"))
                dc.Logo = _
                    dbUtility.NullToString(row("Logo"))
                dc.Name = _
                    dbUtility.NullToString(row("Name"))
                dc.Number = _
                    dbUtility.NullToString(row("Number"))
                dc.PhoneNumber = _
                    dbUtility.NullToString(row("PhoneNumber"))
                dc.PositionsSetup = _
                    dbUtility.NullToBool(row("PositionsSetup"))
                dc.PrintZeroLines = _
                    dbUtility.NullToBool(row("PrintZeroLines"))
                dc.RestoredByUserID = _
                    dbUtility.NullToZero(row("RestoredByUserID"))
                dc.RestoredDateTime = _
                    dbUtility.NullToDate(row("RestoredDateTime"))
                dc.SharedDirectory = _
                    dbUtility.NullToString(row("SharedDirectory"))
                dc.StartDateTime = _
                    dbUtility.NullToDate(row("StartDateTime"))
                dc.TaxNumber = _
                    dbUtility.NullToString(row("TaxNumber"))
                dc.TemplateDirectory = _
                    dbUtility.NullToString(row("TemplateDirectory"))
                dc.UseChangeLog = _
                    dbUtility.NullToBool(row("UseChangeLog"))
                dc.Website = _
                    dbUtility.NullToString(row("Website"))
                dc.ZipCode = _
                    dbUtility.NullToString(row("ZipCode"))
                dc.CompanyID = _
                    dbUtility.NullToZero(row("CompanyID"))
                dc.AccountsSetup = _
                    dbUtility.NullToBool(row("AccountsSetup"))
                dc.Address1 = _
                    dbUtility.NullToString(row("Address1"))
                dc.Address2 = _
                    dbUtility.NullToString(row("Address2"))
                dc.AllowReminders = _
                    dbUtility.NullToBool(row("AllowReminders"))
                dc.CityID = _
                    dbUtility.NullToZero(row("CityID"))
                dc.CompanySetup = _
                    dbUtility.NullToBool(row("CompanySetup"))
                dc.CountyID = _
                    dbUtility.NullToZero(row("CountyID"))
                dc.CustomersSetup = _
                    dbUtility.NullToBool(row("CustomersSetup"))
                dc.DateStamp = _
                    dbUtility.NullToDate(row("DateStamp"))
                dc.DepartmentsSetup = _
                    dbUtility.NullToBool(row("DepartmentsSetup"))
                ' The row is attached only after every column has been set, so dtc never holds a
                ' half-filled row during the loop.
                Call dtc.AddCompanyRow(dc)
            Next
            ' Returns the filled table; with no matches it is an empty CompanyTable rather than
            ' Nothing.
            Return dtc
        End Function

        '<summary>
        'Returns a List(Of Company) with populated Company objects(all records).
        '</summary>
        '<remarks>
        'ExtendedPropertiesCollection is not affected by this method.
        '</remarks>
        Public Function GetAllCompanies() As List(Of Company)
            ' The statement has no WHERE clause, so every row of Companies is loaded and mapped in
            ' memory; the cost grows with the size of the table.
            Dim sql As New StringBuilder
            sql.Append("SELECT * FROM [Companies]")
            Dim dt As DataTable = AccessDb.GetDataTable(sql.ToString)
            Dim row As DataRow = Nothing
            Dim dcc As New List(Of Company)
            Dim i As Integer
            ' An empty Companies table gives an empty list. The loop and the mapping are the same
            ' as in GetCompaniesWhere.
            For i = 0 To dt.Rows.Count - 1
                row = dt.Rows(i)
                Dim biz As New Company

                ' Fill the business object with values from the datasource.
                biz.DistrictID = _
                    dbUtility.NullToZero(row("DistrictID"))
                biz.Email = _
                    dbUtility.NullToString(row("Email"))
                biz.EmployeesSetup = _
                    dbUtility.NullToBool(row("EmployeesSetup"))
                biz.FaxNumber = _
                    dbUtility.NullToString(row("FaxNumber"))
                biz.FirstDayOfWeekDayID = _
                    dbUtility.NullToZero(row("FirstDayOfWeekDayID"))
                biz.FirstValidPostingDate = _
                    dbUtility.NullToDate(row("FirstValidPostingDate"))
                biz.LastBackedUpDateTime = _
                    dbUtility.NullToDate(row("LastBackedUpDateTime"))
                biz.LegalName = _
                    dbUtility.NullToString(row("LegalName"))
                biz.Logo = _
                    dbUtility.NullToString(row("Logo"))
                biz.Name = _
                    dbUtility.NullToString(row("Name"))
                biz.Number = _
                    dbUtility.NullToString(row("Number"))
                biz.PhoneNumber = _
                    dbUtility.NullToString(row("PhoneNumber"))
                biz.PositionsSetup = _
                    dbUtility.NullToBool(row("PositionsSetup"))
                biz.PrintZeroLines = _
                    dbUtility.NullToBool(row("PrintZeroLines"))
                biz.RestoredByUserID = _
                    dbUtility.NullToZero(row("RestoredByUserID"))
                biz.RestoredDateTime = _
                    dbUtility.NullToDate(row("RestoredDateTime"))
                biz.SharedDirectory = _
                    dbUtility.NullToString(row("SharedDirectory"))
                biz.StartDateTime = _
                    dbUtility.NullToDate(row("StartDateTime"))
                biz.TaxNumber = _
                    dbUtility.NullToString(row("TaxNumber"))
                biz.TemplateDirectory = _
                    dbUtility.NullToString(row("TemplateDirectory"))
                biz.UseChangeLog = _
                    dbUtility.NullToBool(row("UseChangeLog"))
                biz.Website = _
                    dbUtility.NullToString(row("Website"))
                biz.ZipCode = _
                    dbUtility.NullToString(row("ZipCode"))
                biz.CompanyID = _
                    dbUtility.NullToZero(row("CompanyID"))
                biz.AccountsSetup = _
                    dbUtility.NullToBool(row("AccountsSetup"))
                biz.Address1 = _
                    dbUtility.NullToString(row("Address1"))
                biz.Address2 = _
                    dbUtility.NullToString(row("Address2"))
                biz.AllowReminders = _
                    dbUtility.NullToBool(row("AllowReminders"))
                biz.CityID = _
                    dbUtility.NullToZero(row("CityID"))
                biz.CompanySetup = _
                    dbUtility.NullToBool(row("CompanySetup"))
                biz.CountyID = _
                    dbUtility.NullToZero(row("CountyID"))
                biz.CustomersSetup = _
                    dbUtility.NullToBool(row("CustomersSetup"))
                biz.DateStamp = _
                    dbUtility.NullToDate(row("DateStamp"))
                biz.DepartmentsSetup = _
                    dbUtility.NullToBool(row("DepartmentsSetup"))
                ' Each mapped Company is appended once, so the list has as many entries as the
                ' table has rows.
                dcc.Add(biz)
            Next
            ' Returns a list that may be empty but is never Nothing.
            Return dcc
        End Function

        '<summary>
        'Inserts the argument into the database using SQL insert.
        '</summary>
        '<param name="biz">The business object to insert into the database.</param>
        '<remarks>This method is not Transactional safe.
        'ExtendedPropertiesCollection is ignored.</remarks>
        Public Function Insert(ByVal biz As Company) As Integer
            ' CompanyID does not appear in the column list, so its value is left to the database.
            ' The value AccessDb.Insert returns is converted with CInt and passed back to the
            ' caller.
            Dim insertSQL As New StringBuilder
            ' Values are matched to columns by position only. The 33 column names here and the 33
            ' values appended after VALUES must stay in the same order, or data lands in the wrong
            ' columns without any error.
            insertSQL.Append("INSERT INTO [Companies] ( ")
            insertSQL.Append("[DistrictID], ")
            insertSQL.Append("[Email], ")
            insertSQL.Append("[EmployeesSetup], ")
            insertSQL.Append("[FaxNumber], ")
            insertSQL.Append("[FirstDayOfWeekDayID], ")
            insertSQL.Append("[FirstValidPostingDate], ")
            insertSQL.Append("[LastBackedUpDateTime], ")
            insertSQL.Append("[LegalName], ")
            insertSQL.Append("[Logo], ")
            insertSQL.Append("[Name], ")
            insertSQL.Append("[Number], ")
            insertSQL.Append("[PhoneNumber], ")
            insertSQL.Append("[PositionsSetup], ")
            insertSQL.Append("[PrintZeroLines], ")
            insertSQL.Append("[RestoredByUserID], ")
            insertSQL.Append("[RestoredDateTime], ")
            insertSQL.Append("[SharedDirectory], ")
            insertSQL.Append("[StartDateTime], ")
            insertSQL.Append("[TaxNumber], ")
            insertSQL.Append("[TemplateDirectory], ")
            insertSQL.Append("[UseChangeLog], ")
            insertSQL.Append("[Website], ")
            insertSQL.Append("[ZipCode], ")
            insertSQL.Append("[AccountsSetup], ")
            insertSQL.Append("[Address1], ")
            insertSQL.Append("[Address2], ")
            insertSQL.Append("[AllowReminders], ")
            insertSQL.Append("[CityID], ")
            insertSQL.Append("[CompanySetup], ")
            insertSQL.Append("[CountyID], ")
            insertSQL.Append("[CustomersSetup], ")
            insertSQL.Append("[DateStamp], ")
            ' The last column has no trailing comma, so a column added after it must move the
            ' comma as well.
            insertSQL.Append("[DepartmentsSetup] ")
            insertSQL.Append(") VALUES ( ")
            ' Integer IDs are written as their ToString text inside single quotes; a DistrictID of
            ' 4 becomes '4'.
            insertSQL.Append("'" & biz.DistrictID.ToString & "'")
            insertSQL.Append(", ")
            ' Text values are enclosed in double quotes after EscapeText doubles any quote inside
            ' them, so an Email of a"b is sent as "a""b" and stored as a"b.
            insertSQL.Append("""" & EscapeText(biz.Email.ToString) & """")
            insertSQL.Append(", ")
            ' Boolean ToString gives True or False, which is written without quotes so Access SQL
            ' reads it as its True or False keyword rather than as text.
            insertSQL.Append("" & biz.EmployeesSetup.ToString & "")
            insertSQL.Append(", ")
            insertSQL.Append("""" & EscapeText(biz.FaxNumber.ToString) & """")
            insertSQL.Append(", ")
            insertSQL.Append("'" & biz.FirstDayOfWeekDayID.ToString & "'")
            insertSQL.Append(", ")
            ' Dates use a fixed pattern with invariant culture: four-digit year, two-digit month
            ' and day, and a 24-hour clock. The literal text is therefore the same on every
            ' machine whatever its regional settings, and HH keeps afternoon times distinct from
            ' morning times.
            insertSQL.Append("'" & biz.FirstValidPostingDate.ToString("yyyy-MM-dd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "'")
            insertSQL.Append(", ")
            insertSQL.Append("'" & biz.LastBackedUpDateTime.ToString("yyyy-MM-dd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "'")
            insertSQL.Append(", ")
            insertSQL.Append("""" & EscapeText(biz.LegalName.ToString) & """")
            insertSQL.Append(", ")
            insertSQL.Append("""" & EscapeText(biz.Logo.ToString) & """")
            insertSQL.Append(", ")
            insertSQL.Append("""" & EscapeText(biz.Name.ToString) & """")
            insertSQL.Append(", ")
            insertSQL.Append("""" & EscapeText(biz.Number.ToString) & """")
            insertSQL.Append(", ")
            insertSQL.Append("""" & EscapeText(biz.PhoneNumber.ToString) & """")
            insertSQL.Append(", ")
            insertSQL.Append("" & biz.PositionsSetup.ToString & "")
            insertSQL.Append(", ")
            insertSQL.Append("" & biz.PrintZeroLines.ToString & "")
            insertSQL.Append(", ")
            ' RestoredByUserID follows the same single-quoted integer form as the other ID
            ' columns, so all IDs are written the same way on insert.
            insertSQL.Append("'" & biz.RestoredByUserID.ToString & "'")
            insertSQL.Append(", ")
            insertSQL.Append("'" & biz.RestoredDateTime.ToString("yyyy-MM-dd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "'")
            insertSQL.Append(", ")
            insertSQL.Append("""" & EscapeText(biz.SharedDirectory.ToString) & """")
            insertSQL.Append(", ")
            insertSQL.Append("'" & biz.StartDateTime.ToString("yyyy-MM-dd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "'")
            insertSQL.Append(", ")
            insertSQL.Append("""" & EscapeText(biz.TaxNumber.ToString) & """")
            insertSQL.Append(", ")
            insertSQL.Append("""" & EscapeText(biz.TemplateDirectory.ToString) & """")
            insertSQL.Append(", ")
            insertSQL.Append("" & biz.UseChangeLog.ToString & "")
            insertSQL.Append(", ")
            insertSQL.Append("""" & EscapeText(biz.Website.ToString) & """")
            insertSQL.Append(", ")
            insertSQL.Append("""" & EscapeText(biz.ZipCode.ToString) & """")
            insertSQL.Append(", ")
            insertSQL.Append("" & biz.AccountsSetup.ToString & "")
            insertSQL.Append(", ")
            insertSQL.Append("""" & EscapeText(biz.Address1.ToString) & """")
            insertSQL.Append(", ")
            insertSQL.Append("""" & EscapeText(biz.Address2.ToString) & """")
            insertSQL.Append(", ")
            insertSQL.Append("" & biz.AllowReminders.ToString & "")
            insertSQL.Append(", ")
            insertSQL.Append("'" & biz.CityID.ToString & "'")
            insertSQL.Append(", ")
            insertSQL.Append("" & biz.CompanySetup.ToString & "")
            insertSQL.Append(", ")
            insertSQL.Append("'" & biz.CountyID.ToString & "'")
            insertSQL.Append(", ")
            insertSQL.Append("" & biz.CustomersSetup.ToString & "")
            insertSQL.Append(", ")
            ' DateStamp is taken from the object as it is and is not set here, so the caller
            ' decides the value stored.
            insertSQL.Append("'" & biz.DateStamp.ToString("yyyy-MM-dd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "'")
            insertSQL.Append(", ")
            ' The closing parenthesis after the last value finishes the statement; every value
            ' before it is followed by a separate comma append.
            insertSQL.Append("" & biz.DepartmentsSetup.ToString & "")
            insertSQL.Append(")")
            ' The second argument is passed to AccessDb.Insert unchanged. The returned value goes
            ' through CInt, so a result that cannot be converted to Integer throws
            ' InvalidCastException.
            Return CInt(AccessDb.Insert(insertSQL.ToString, True))
        End Function

        '<summary>
        'Updates the database record with the supplied argument data.
        '</summary>
        '<param name="biz">The business object to update.</param>
        '<remarks>ExtendedPropertiesCollection is ignored.</remarks>
        Public Sub Update(ByVal biz As Company)
            ' Every column except CompanyID is overwritten from biz. Properties the caller never
            ' set are written back with whatever values the object holds, so load the company
            ' first and then change only the fields you need.
            Dim updateSQL As New StringBuilder
            updateSQL.Append("UPDATE [Companies] ")
            updateSQL.Append(" SET ")
            ' Each value is quoted and formatted exactly as in Insert, so a record written by
            ' either method stores the same text for the same object.
            updateSQL.Append(" [DistrictID]='" & biz.DistrictID.ToString & "', ")
            updateSQL.Append(" [Email]=""" & EscapeText(biz.Email.ToString) & """, ")
            updateSQL.Append(" [EmployeesSetup]=" & biz.EmployeesSetup.ToString & ", ")
            updateSQL.Append(" [FaxNumber]=""" & EscapeText(biz.FaxNumber.ToString) & """, ")
            updateSQL.Append(" [FirstDayOfWeekDayID]='" & biz.FirstDayOfWeekDayID.ToString & "', ")
            ' The date pattern and invariant culture match Insert; changing one without the other
            ' would store differently formatted literals depending on which path wrote the row.
            updateSQL.Append(" [FirstValidPostingDate]='" & biz.FirstValidPostingDate.ToString("yyyy-MM-dd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "', ")
            updateSQL.Append(" [LastBackedUpDateTime]='" & biz.LastBackedUpDateTime.ToString("yyyy-MM-dd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "', ")
            updateSQL.Append(" [LegalName]=""" & EscapeText(biz.LegalName.ToString) & """, ")
            updateSQL.Append(" [Logo]=""" & EscapeText(biz.Logo.ToString) & """, ")
            updateSQL.Append(" [Name]=""" & EscapeText(biz.Name.ToString) & """, ")
            updateSQL.Append(" [Number]=""" & EscapeText(biz.Number.ToString) & """, ")
            updateSQL.Append(" [PhoneNumber]=""" & EscapeText(biz.PhoneNumber.ToString) & """, ")
            updateSQL.Append(" [PositionsSetup]=" & biz.PositionsSetup.ToString & ", ")
            updateSQL.Append(" [PrintZeroLines]=" & biz.PrintZeroLines.ToString & ", ")
            updateSQL.Append(" [RestoredByUserID]='" & biz.RestoredByUserID.ToString & "', ")
            updateSQL.Append(" [RestoredDateTime]='" & biz.RestoredDateTime.ToString("yyyy-MM-dd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "', ")
            updateSQL.Append(" [SharedDirectory]=""" & EscapeText(biz.SharedDirectory.ToString) & """, ")
            updateSQL.Append(" [StartDateTime]='" & biz.StartDateTime.ToString("yyyy-MM-dd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "', ")
            updateSQL.Append(" [TaxNumber]=""" & EscapeText(biz.TaxNumber.ToString) & """, ")
            updateSQL.Append(" [TemplateDirectory]=""" & EscapeText(biz.TemplateDirectory.ToString) & """, ")
            updateSQL.Append(" [UseChangeLog]=" & biz.UseChangeLog.ToString & ", ")
            updateSQL.Append(" [Website]=""" & EscapeText(biz.Website.ToString) & """, ")
            updateSQL.Append(" [ZipCode]=""" & EscapeText(biz.ZipCode.ToString) & """, ")
            updateSQL.Append(" [AccountsSetup]=" & biz.AccountsSetup.ToString & ", ")
            updateSQL.Append(" [Address1]=""" & EscapeText(biz.Address1.ToString) & """, ")
            updateSQL.Append(" [Address2]=""" & EscapeText(biz.Address2.ToString) & """, ")
            updateSQL.Append(" [AllowReminders]=" & biz.AllowReminders.ToString & ", ")
            updateSQL.Append(" [CityID]='" & biz.CityID.ToString & "', ")
            updateSQL.Append(" [CompanySetup]=" & biz.CompanySetup.ToString & ", ")
            updateSQL.Append(" [CountyID]='" & biz.CountyID.ToString & "', ")
            updateSQL.Append(" [CustomersSetup]=" & biz.CustomersSetup.ToString & ", ")
            updateSQL.Append(" [DateStamp]='" & biz.DateStamp.ToString("yyyy-MM-dd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "', ")
            ' The last SET item has no trailing comma, and the space that follows keeps it apart
            ' from WHERE.
            updateSQL.Append(" [DepartmentsSetup]=" & biz.DepartmentsSetup.ToString & " ")
            ' Only the row whose key equals biz.CompanyID is targeted; if no row has that key, the
            ' statement matches nothing and no row changes.
            updateSQL.Append(" WHERE [CompanyID]=" & biz.CompanyID.ToString)
            ' The statement runs through AccessDb.Update as a single command; this method returns
            ' no row count.
            AccessDb.Update(updateSQL.ToString)
        End Sub

        '<summary>
        'Deletes the record associated with the argument from the database.
        '</summary>
        '<param name="CompanyID">Primary Key of the Companies table.</param>
        '<remarks>This method is not Transactional safe.</remarks>
        Public Sub Delete(ByVal CompanyID As Integer)
            ' Throw with no operand rethrows the same exception with its original stack trace, so
            ' callers see exactly the error raised while building or running the delete.
            Try
                Dim deleteSQL As New StringBuilder
                ' DELETE * FROM is a form Access SQL accepts. The key is appended as an integer
                ' just as in GetByPrimaryKey, so at most the rows with that CompanyID are
                ' affected.
                deleteSQL.Append("DELETE * FROM [Companies] WHERE ")
                deleteSQL.Append(" [CompanyID]=" & CompanyID.ToString)
                ' The DataTable returned by this call is not kept; only the statement's effect on
                ' Companies matters here.
                AccessDb.GetDataTable(deleteSQL.ToString)
            Catch ex As Exception
                Throw
            End Try
        End Sub

        '<summary>
        'Deletes the record(s) associated with the where SQL clause from the database.
        '</summary>
        '<param name="WhereSQL">Custom SQL where clause.</param>
        '<remarks>This method is not Transactional safe.</remarks>
        Public Sub DeleteWhere(ByVal WhereSQL As String)
            ' DeleteWhere appends WhereSQL exactly as GetCompaniesWhere does, so the same
            ' condition selects the same rows. Running GetCompaniesWhere first with that text
            ' shows what will be removed.
            Dim deleteSQL As New StringBuilder
            deleteSQL.Append("DELETE * FROM [Companies] WHERE ")
            deleteSQL.Append(WhereSQL)
            ' Every row matching the condition is removed in one statement, and no count of
            ' deleted rows is returned.
            AccessDb.GetDataTable(deleteSQL.ToString)
        End Sub

        ''' <summary>
        ''' Only biz.CompanyID is read from the argument. The other Company fields play no part, so
        ''' a Company that has just its key set is enough.
        ''' </summary>
        Public Function GetLocations(ByVal biz As Company) As List(Of Location)
            Dim sql As New StringBuilder
            sql.Append("SELECT * FROM [Locations] ")
            sql.Append(" WHERE ")
            ' The column is qualified as [Locations].[CompanyID], which ties the filter to the
            ' child table's foreign key column.
            sql.Append(" [Locations].[CompanyID]=" & biz.CompanyID.ToString)
            Dim dt As DataTable = AccessDb.GetDataTable(sql.ToString)
            Dim row As DataRow = Nothing
            Dim lcc As New List(Of Location)
            Dim i As Integer
            ' No matching Locations rows gives an empty list, never Nothing.
            For i = 0 To dt.Rows.Count - 1
                row = dt.Rows(i)
                ' Each column is read into a local first and then passed to the Location
                ' constructor by position. Many of the arguments are Strings, so swapping two of
                ' them, such as Phone1 and Phone2, still compiles and silently stores values in
                ' the wrong fields.
                Dim LocationID As Integer = dbUtility.NullToZero(row("LocationID"))
                Dim Address1 As String = dbUtility.NullToString(row("Address1"))
                Dim Address2 As String = dbUtility.NullToString(row("Address2"))
                Dim Address3 As String = dbUtility.NullToString(row("Address3"))
                Dim CompanyID As Integer = dbUtility.NullToZero(row("CompanyID"))
                Dim CountryID As Integer = dbUtility.NullToZero(row("CountryID"))
                Dim FaxNumber As String = dbUtility.NullToString(row("FaxNumber"))
                Dim Locality As String = dbUtility.NullToString(row("Locality"))
                Dim Name As String = dbUtility.NullToString(row("Name"))
                Dim Phone1 As String = dbUtility.NullToString(row("Phone1"))
                Dim Phone2 As String = dbUtility.NullToString(row("Phone2"))
                Dim PostalCode As String = dbUtility.NullToString(row("PostalCode"))
                Dim ShortName As String = dbUtility.NullToString(row("ShortName"))
                Dim Territory As String = dbUtility.NullToString(row("Territory"))
                ' The argument order here has to follow the Location constructor's parameter order
                ' exactly; a change to that constructor means checking this call.
                lcc.Add(New Location(LocationID, Address1, Address2, Address3, CompanyID, CountryID, FaxNumber, Locality, Name, Phone1, Phone2, PostalCode, ShortName, Territory))
            Next
            Return lcc
        End Function

        ''' <summary>
        ''' Count loads every row of Companies and returns the size of that table, so its cost
        ''' matches GetAllCompanies without the mapping. An empty table returns 0.
        ''' </summary>
        Public Function Count() As Integer
            Dim sql As New StringBuilder
            sql.Append("SELECT * FROM [Companies]")
            Dim dt As DataTable = AccessDb.GetDataTable(sql.ToString)
            Return dt.Rows.Count
        End Function

        ' Doubles embedded double quotes so text values stay inside their SQL string literal.
        Private Shared Function EscapeText(ByVal value As String) As String
            ' Each double quote becomes two, so He said "hi" turns into He said ""hi"". Inside the
            ' enclosing double quotes that Insert and Update add, this reads back as the original
            ' text, and all other characters are left unchanged.
            Return value.Replace("""", """""")
        End Function
    End Class

End Namespace
