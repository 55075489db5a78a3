Imports System.Text
Imports Common.Business

Namespace Database.Access
    ''' <summary>
    ''' Maps rows of the [Employees] table and its child tables to Employee and related objects, and
    ''' back again. Each method builds SQL text in a StringBuilder, passes it to AccessDb and copies
    ''' each returned DataRow column into a property through the dbUtility helpers. The class has no
    ''' fields, so every method depends only on its arguments and on the database, and the methods
    ''' can be called in any order. Columns are read by name, so a renamed column makes the DataRow
    ''' indexer throw an ArgumentException when a row is read, not when the query is built.
    ''' </summary>
    Public Class EmployeeDAO

#Region "Constructors"

        ''' <summary>
        ''' Construction only calls InitializeClass, whose body is empty, so a new instance holds no
        ''' state and one instance can serve any number of calls.
        ''' </summary>
        Public Sub New()
            InitializeClass()
        End Sub

        ''' <summary>
        ''' Any setup placed here runs once per New, before a caller can reach any query method.
        ''' </summary>
        Private Sub InitializeClass()

        End Sub

#End Region

#Region "GetByPrimaryKey"
        '''<summary>
        ''' Gets a Employee by primary key
        '''</summary>
        '''<remarks>
        ''' This method uses dynamic SQL.
        '''</remarks>
        '''<param name="EmployeeID"> primary key </param>
        '''<returns> A Employee </returns>
        Public Function GetByPrimaryKey(ByVal EmployeeID As System.Int32) As Employee

            ' The statement is a fixed prefix plus the key's Integer text, unquoted. For example,
            ' EmployeeID 42 gives SELECT * FROM [Employees] WHERE  [EmployeeID]=42, where the two
            ' spaces after WHERE are only whitespace.
            Dim SQL As New StringBuilder
            SQL.Append("SELECT * FROM [Employees] WHERE ")
            SQL.Append(" [EmployeeID]=" & EmployeeID.ToString())

            ' AccessDb.GetDataTable runs the SELECT and returns its rows. The rest of the method
            ' reads only this table and never goes back to the database.
            Dim dt As DataTable = AccessDb.GetDataTable(SQL.ToString())

            ' Format the results
            Dim row As DataRow = Nothing

            ' A key that matches no row yields Nothing rather than an empty Employee, so callers
            ' must test the result before reading any property.
            If dt.Rows.Count = 0 Then
                Return Nothing
            End If

            ' Only the first row is read, so if more than one row ever carried the same
            ' EmployeeID, the later rows would be ignored without notice.
            row = dt.Rows(0)
            ' Every column passes through one of four helpers, NullToZero, NullToString,
            ' NullToDate or NullToBool, chosen per column. The same 46 assignments are repeated in
            ' GetEmployeesWhere, GetEmployeeTableWhere and GetAllEmployees. A column added to or
            ' renamed in the table must therefore be changed in all four readers and also in
            ' Insert and Update.
            Dim emp As New Employee()
            ' EmployeeID is read back from the row rather than copied from the argument, so the
            ' object shows the key exactly as the database stored it.
            emp.EmployeeID = dbUtility.NullToZero(row("EmployeeID"))
            emp.Address1 = dbUtility.NullToString(row("Address1"))
            emp.Address2 = dbUtility.NullToString(row("Address2"))
            emp.Address3 = dbUtility.NullToString(row("Address3"))
            emp.BirthDate = dbUtility.NullToDate(row("BirthDate"))
            emp.BonusPercent = dbUtility.NullToZero(row("BonusPercent"))
            emp.CellPhone = dbUtility.NullToString(row("CellPhone"))
            emp.CityID = dbUtility.NullToZero(row("CityID"))
            emp.CodeID = dbUtility.NullToZero(row("CodeID"))
            emp.Comments = dbUtility.NullToString(row("Comments"))
            emp.DateStamp = dbUtility.NullToDate(row("DateStamp"))
            emp.Degrees = dbUtility.NullToString(row("Degrees"))
            emp.DepartmentID = dbUtility.NullToZero(row("DepartmentID"))
            emp.DistrictID = dbUtility.NullToZero(row("DistrictID"))
            emp.Email1 = dbUtility.NullToString(row("Email1"))
            emp.Email2 = dbUtility.NullToString(row("Email2"))
            emp.Exemptions = dbUtility.NullToZero(row("Exemptions"))
            emp.FaxPhone = dbUtility.NullToString(row("FaxPhone"))
            emp.FirstName = dbUtility.NullToString(row("FirstName"))
            emp.GenderTypeID = dbUtility.NullToZero(row("GenderTypeID"))
            emp.HireDate = dbUtility.NullToDate(row("HireDate"))
            emp.HomePhone = dbUtility.NullToString(row("HomePhone"))
            ' IsHourly and IsRehirable are the only two Employee columns read through NullToBool.
            ' Insert and Update write them back as bare True or False words.
            emp.IsHourly = dbUtility.NullToBool(row("IsHourly"))
            emp.IsRehirable = dbUtility.NullToBool(row("IsRehirable"))
            emp.LaborerID = dbUtility.NullToZero(row("LaborerID"))
            emp.Languages = dbUtility.NullToString(row("Languages"))
            emp.LastName = dbUtility.NullToString(row("LastName"))
            emp.LocationID = dbUtility.NullToZero(row("LocationID"))
            emp.MiddleName = dbUtility.NullToString(row("MiddleName"))
            emp.MobilityTypeID = dbUtility.NullToZero(row("MobilityTypeID"))
            emp.Name = dbUtility.NullToString(row("Name"))
            emp.Number = dbUtility.NullToString(row("Number"))
            emp.OfficePhone = dbUtility.NullToString(row("OfficePhone"))
            emp.PlanID = dbUtility.NullToZero(row("PlanID"))
            emp.PositionDate = dbUtility.NullToDate(row("PositionDate"))
            emp.PositionID = dbUtility.NullToZero(row("PositionID"))
            emp.ReferenceID = dbUtility.NullToZero(row("ReferenceID"))
            emp.ReviewDate = dbUtility.NullToDate(row("ReviewDate"))
            emp.Salary = dbUtility.NullToZero(row("Salary"))
            emp.SeparationDate = dbUtility.NullToDate(row("SeparationDate"))
            emp.StatusID = dbUtility.NullToZero(row("StatusID"))
            emp.SupervisorEmployeeID = dbUtility.NullToZero(row("SupervisorEmployeeID"))
            emp.TaxNumber = dbUtility.NullToString(row("TaxNumber"))
            emp.VeteranTypeID = dbUtility.NullToZero(row("VeteranTypeID"))
            emp.W4StatusID = dbUtility.NullToZero(row("W4StatusID"))
            emp.ZipCode = dbUtility.NullToString(row("ZipCode"))

            ' The returned object is new on each call, so changes a caller makes to it stay in
            ' memory until it is passed to Update.
            Return emp

        End Function
#End Region

#Region "GetByWhere"
        '''<summary>
        ''' Gets a List of Employee objects
        '''</summary>
        '''<remarks>
        ''' This method uses dynamic SQL.
        '''</remarks>
        '''<returns>A Typed List of Employee</returns>
        Public Function GetEmployeesWhere(ByVal WhereSQL As String) As List(Of Employee)

            ' Get the data
            Dim SQL As New StringBuilder
            ' WhereSQL is appended exactly as given after the WHERE keyword, so it must be a
            ' complete condition without that keyword. For example, [DepartmentID]=3 yields SELECT
            ' * FROM [Employees] WHERE [DepartmentID]=3. Nothing here quotes or escapes its
            ' contents, so any text literal inside it must already be delimited and escaped by the
            ' caller. An empty string leaves the statement ending in a bare WHERE.
            SQL.Append("SELECT * FROM [Employees] WHERE ")
            SQL.Append(WhereSQL)

            ' All matching rows come back in one DataTable before any mapping starts, so memory
            ' use grows with the size of the result.
            Dim dt As DataTable = AccessDb.GetDataTable(SQL.ToString())

            Dim row As DataRow = Nothing
            ' The list starts empty, so a condition that matches nothing returns an empty list
            ' rather than Nothing, unlike GetByPrimaryKey.
            Dim marr As New List(Of Employee)()
            ' Entries are added in the order the DataTable holds the rows. The statement has no
            ' ORDER BY, so callers that need a sequence must sort the list themselves.
            For i As Integer = 0 To dt.Rows.Count - 1
                row = dt.Rows(i)
                ' A fresh Employee is created on each pass, so every list entry is a separate
                ' object. Creating it outside the loop would leave every entry pointing to the
                ' same instance, holding the last row's values.
                Dim emp As New Employee()
                emp.EmployeeID = dbUtility.NullToZero(row("EmployeeID"))
                emp.Address1 = dbUtility.NullToString(row("Address1"))
                emp.Address2 = dbUtility.NullToString(row("Address2"))
                emp.Address3 = dbUtility.NullToString(row("Address3"))
                emp.BirthDate = dbUtility.NullToDate(row("BirthDate"))
                emp.BonusPercent = dbUtility.NullToZero(row("BonusPercent"))
                emp.CellPhone = dbUtility.NullToString(row("CellPhone"))
                emp.CityID = dbUtility.NullToZero(row("CityID"))
                emp.CodeID = dbUtility.NullToZero(row("CodeID"))
                emp.Comments = dbUtility.NullToString(row("Comments"))
                emp.DateStamp = dbUtility.NullToDate(row("DateStamp"))
                emp.Degrees = dbUtility.NullToString(row("Degrees"))
                emp.DepartmentID = dbUtility.NullToZero(row("DepartmentID"))
                emp.DistrictID = dbUtility.NullToZero(row("DistrictID"))
                emp.Email1 = dbUtility.NullToString(row("Email1"))
                emp.Email2 = dbUtility.NullToString(row("Email2"))
                emp.Exemptions = dbUtility.NullToZero(row("Exemptions"))
                emp.FaxPhone = dbUtility.NullToString(row("FaxPhone"))
                emp.FirstName = dbUtility.NullToString(row("FirstName"))
                emp.GenderTypeID = dbUtility.NullToZero(row("GenderTypeID"))
                emp.HireDate = dbUtility.NullToDate(row("HireDate"))
                emp.HomePhone = dbUtility.NullToString(row("HomePhone"))
                emp.IsHourly = dbUtility.NullToBool(row("IsHourly"))
                emp.IsRehirable = dbUtility.NullToBool(row("IsRehirable"))
                emp.LaborerID = dbUtility.NullToZero(row("LaborerID"))
                emp.Languages = dbUtility.NullToString(row("Languages"))
                emp.LastName = dbUtility.NullToString(row("LastName"))
                emp.LocationID = dbUtility.NullToZero(row("LocationID"))
                emp.MiddleName = dbUtility.NullToString(row("MiddleName"))
                emp.MobilityTypeID = dbUtility.NullToZero(row("MobilityTypeID"))
                emp.Name = dbUtility.NullToString(row("Name"))
                emp.Number = dbUtility.NullToString(row("Number"))
                emp.OfficePhone = dbUtility.NullToString(row("OfficePhone"))
                emp.PlanID = dbUtility.NullToZero(row("PlanID"))
                emp.PositionDate = dbUtility.NullToDate(row("PositionDate"))
                emp.PositionID = dbUtility.NullToZero(row("PositionID"))
                emp.ReferenceID = dbUtility.NullToZero(row("ReferenceID"))
                emp.ReviewDate = dbUtility.NullToDate(row("ReviewDate"))
                emp.Salary = dbUtility.NullToZero(row("Salary"))
                emp.SeparationDate = dbUtility.NullToDate(row("SeparationDate"))
                emp.StatusID = dbUtility.NullToZero(row("StatusID"))
                emp.SupervisorEmployeeID = dbUtility.NullToZero(row("SupervisorEmployeeID"))
                emp.TaxNumber = dbUtility.NullToString(row("TaxNumber"))
                emp.VeteranTypeID = dbUtility.NullToZero(row("VeteranTypeID"))
                emp.W4StatusID = dbUtility.NullToZero(row("W4StatusID"))
                emp.ZipCode = dbUtility.NullToString(row("ZipCode"))
                ' The object is added only after all 46 properties are set, so the list never
                ' holds a half-filled Employee.
                marr.Add(emp)
            Next

            Return marr

        End Function

        '''<summary>
        ''' Gets a Table of Employee objects
        '''</summary>
        '''<remarks>
        ''' This method uses dynamic SQL.
        '''</remarks>
        '''<returns>A DataTable of Employees</returns>
        Public Function GetEmployeeTableWhere(ByVal WhereSQL As String) As Schema.EmployeeTable

            ' Get the data
            Dim SQL As New StringBuilder
            ' The SELECT and the WhereSQL rules are the same as in GetEmployeesWhere; only the
            ' type that receives the rows differs.
            SQL.Append("SELECT * FROM [Employees] WHERE ")
            SQL.Append(WhereSQL)

            Dim dt As DataTable = AccessDb.GetDataTable(SQL.ToString())

            Dim row As DataRow = Nothing
            ' The rows are copied into a new Schema.EmployeeTable instead of returning dt itself.
            ' Every value in the result has therefore already passed through the same dbUtility
            ' helpers that the Employee readers use.
            Dim table As New Schema.EmployeeTable()
            Dim newRow As Schema.EmployeeRow = Nothing
            For i As Integer = 0 To dt.Rows.Count - 1
                row = dt.Rows(i)
                ' The row from NewEmployeeRow is filled first and added with AddEmployeeRow only
                ' after every column is set, at the end of the same pass.
                newRow = table.NewEmployeeRow()
                newRow.EmployeeID = dbUtility.NullToZero(row("EmployeeID"))
                newRow.Address1 = dbUtility.NullToString(row("Address1"))
                newRow.Address2 = dbUtility.NullToString(row("Address2"))
                newRow.Address3 = dbUtility.NullToString(row("Address3"))
                newRow.BirthDate = dbUtility.NullToDate(row("BirthDate"))
                newRow.BonusPercent = dbUtility.NullToZero(row("BonusPercent"))
                newRow.CellPhone = dbUtility.NullToString(row("CellPhone"))
                newRow.CityID = dbUtility.NullToZero(row("CityID"))
                newRow.CodeID = dbUtility.NullToZero(row("CodeID"))
                newRow.Comments = dbUtility.NullToString(row("Comments"))
                newRow.DateStamp = dbUtility.NullToDate(row("DateStamp"))
                newRow.Degrees = dbUtility.NullToString(row("Degrees"))
                newRow.DepartmentID = dbUtility.NullToZero(row("DepartmentID"))
                newRow.DistrictID = dbUtility.NullToZero(row("DistrictID"))
                newRow.Email1 = dbUtility.NullToString(row("Email1"))
                newRow.Email2 = dbUtility.NullToString(row("Email2"))
                newRow.Exemptions = dbUtility.NullToZero(row("Exemptions"))
                newRow.FaxPhone = dbUtility.NullToString(row("FaxPhone"))
                newRow.FirstName = dbUtility.NullToString(row("FirstName"))
                newRow.GenderTypeID = dbUtility.NullToZero(row("GenderTypeID"))
                newRow.HireDate = dbUtility.NullToDate(row("HireDate"))
                newRow.HomePhone = dbUtility.NullToString(row("HomePhone"))
                newRow.IsHourly = dbUtility.NullToBool(row("IsHourly"))
                newRow.IsRehirable = dbUtility.NullToBool(row("IsRehirable"))
                newRow.LaborerID = dbUtility.NullToZero(row("LaborerID"))
                newRow.Languages = dbUtility.NullToString(row("Languages"))
                newRow.LastName = dbUtility.NullToString(row("LastName"))
                newRow.LocationID = dbUtility.NullToZero(row("LocationID"))
                newRow.MiddleName = dbUtility.NullToString(row("MiddleName"))
                newRow.MobilityTypeID = dbUtility.NullToZero(row("MobilityTypeID"))
                newRow.Name = dbUtility.NullToString(row("Name"))
                newRow.Number = dbUtility.NullToString(row("Number"))
                newRow.OfficePhone = dbUtility.NullToString(row("OfficePhone"))
                newRow.PlanID = dbUtility.NullToZero(row("PlanID"))
                newRow.PositionDate = dbUtility.NullToDate(row("PositionDate"))
                newRow.PositionID = dbUtility.NullToZero(row("PositionID"))
                newRow.ReferenceID = dbUtility.NullToZero(row("ReferenceID"))
                newRow.ReviewDate = dbUtility.NullToDate(row("ReviewDate"))
                newRow.Salary = dbUtility.NullToZero(row("Salary"))
                newRow.SeparationDate = dbUtility.NullToDate(row("SeparationDate"))
                newRow.StatusID = dbUtility.NullToZero(row("StatusID"))
                newRow.SupervisorEmployeeID = dbUtility.NullToZero(row("SupervisorEmployeeID"))
                newRow.TaxNumber = dbUtility.NullToString(row("TaxNumber"))
                newRow.VeteranTypeID = dbUtility.NullToZero(row("VeteranTypeID"))
                newRow.W4StatusID = dbUtility.NullToZero(row("W4StatusID"))
                newRow.ZipCode = dbUtility.NullToString(row("ZipCode"))
                ' Each new row is appended in the order the source rows were read, so the typed
                ' table keeps the query's row order.
                table.AddEmployeeRow(newRow)
            Next

            ' When the condition matches nothing, the typed table comes back with no rows rather
            ' than as Nothing.
            Return table

        End Function

#End Region

#Region "GetAll"
        '''<summary>
        ''' Gets a List of Employee objects
        '''</summary>
        '''<remarks>
        ''' This method uses dynamic SQL.
        '''</remarks>
        '''<returns>A Typed List of Employee</returns>
        Public Function GetAllEmployees() As List(Of Employee)

            ' Get the data
            Dim SQL As New StringBuilder
            ' There is no WHERE clause, so every row of [Employees] is loaded into memory at once.
            ' The mapping loop below is the same as the one in GetEmployeesWhere.
            SQL.Append("SELECT * FROM [Employees]")

            Dim dt As DataTable = AccessDb.GetDataTable(SQL.ToString())

            Dim row As DataRow = Nothing
            ' An empty [Employees] table produces an empty list.
            Dim marr As New List(Of Employee)()
            For i As Integer = 0 To dt.Rows.Count - 1
                row = dt.Rows(i)
                Dim emp As New Employee()
                emp.EmployeeID = dbUtility.NullToZero(row("EmployeeID"))
                emp.Address1 = dbUtility.NullToString(row("Address1"))
                emp.Address2 = dbUtility.NullToString(row("Address2"))
                emp.Address3 = dbUtility.NullToString(row("Address3"))
                emp.BirthDate = dbUtility.NullToDate(row("BirthDate"))
                emp.BonusPercent = dbUtility.NullToZero(row("BonusPercent"))
                emp.CellPhone = dbUtility.NullToString(row("CellPhone"))
                emp.CityID = dbUtility.NullToZero(row("CityID"))
                emp.CodeID = dbUtility.NullToZero(row("CodeID"))
                emp.Comments = dbUtility.NullToString(row("Comments"))
                emp.DateStamp = dbUtility.NullToDate(row("DateStamp"))
                emp.Degrees = dbUtility.NullToString(row("Degrees"))
                emp.DepartmentID = dbUtility.NullToZero(row("DepartmentID"))
                emp.DistrictID = dbUtility.NullToZero(row("DistrictID"))
                emp.Email1 = dbUtility.NullToString(row("Email1"))
                emp.Email2 = dbUtility.NullToString(row("Email2"))
                emp.Exemptions = dbUtility.NullToZero(row("Exemptions"))
                emp.FaxPhone = dbUtility.NullToString(row("FaxPhone"))
                emp.FirstName = dbUtility.NullToString(row("FirstName"))
                emp.GenderTypeID = dbUtility.NullToZero(row("GenderTypeID"))
                emp.HireDate = dbUtility.NullToDate(row("HireDate"))
                emp.HomePhone = dbUtility.NullToString(row("HomePhone"))
                emp.IsHourly = dbUtility.NullToBool(row("IsHourly"))
                emp.IsRehirable = dbUtility.NullToBool(row("IsRehirable"))
                emp.LaborerID = dbUtility.NullToZero(row("LaborerID"))
                emp.Languages = dbUtility.NullToString(row("Languages"))
                emp.LastName = dbUtility.NullToString(row("LastName"))
                emp.LocationID = dbUtility.NullToZero(row("LocationID"))
                emp.MiddleName = dbUtility.NullToString(row("MiddleName"))
                emp.MobilityTypeID = dbUtility.NullToZero(row("MobilityTypeID"))
                emp.Name = dbUtility.NullToString(row("Name"))
                emp.Number = dbUtility.NullToString(row("Number"))
                emp.OfficePhone = dbUtility.NullToString(row("OfficePhone"))
                emp.PlanID = dbUtility.NullToZero(row("PlanID"))
                emp.PositionDate = dbUtility.NullToDate(row("PositionDate"))
                emp.PositionID = dbUtility.NullToZero(row("PositionID"))
                emp.ReferenceID = dbUtility.NullToZero(row("ReferenceID"))
                emp.ReviewDate = dbUtility.NullToDate(row("ReviewDate"))
                emp.Salary = dbUtility.NullToZero(row("Salary"))
                emp.SeparationDate = dbUtility.NullToDate(row("SeparationDate"))
                emp.StatusID = dbUtility.NullToZero(row("StatusID"))
                emp.SupervisorEmployeeID = dbUtility.NullToZero(row("SupervisorEmployeeID"))
                emp.TaxNumber = dbUtility.NullToString(row("TaxNumber"))
                emp.VeteranTypeID = dbUtility.NullToZero(row("VeteranTypeID"))
                emp.W4StatusID = dbUtility.NullToZero(row("W4StatusID"))
                emp.ZipCode = dbUtility.NullToString(row("ZipCode"))
                marr.Add(emp)
            Next

            ' Each entry is a new Employee, independent of the DataTable, which is no longer
            ' referenced once the method returns.
            Return marr

        End Function
#End Region

#Region "Insert"
        '''<summary>
        ''' Inserts a Employee object
        '''</summary>
        '''<remarks>
        ''' This method uses dynamic SQL.
        '''</remarks>
        '''<param name="biz"> The Employee to insert </param>
        ''' <returns> New Employee Table EmployeeID</returns>
        Public Function Insert(ByVal biz As Employee) As Integer

            ' This builds one INSERT statement whose column list and VALUES list are written in
            ' the same order. The two lists are matched by position only. Adding or moving a
            ' column in one list without the other shifts every later value into the wrong column,
            ' and no error is raised when the types happen to convert.
            Dim SQL As New StringBuilder

            ' EmployeeID is not among the 45 columns listed, so the database supplies the new
            ' row's key and any EmployeeID set on biz is ignored.
            SQL.Append("INSERT INTO [Employees] ( ")
            SQL.Append("[Address1], ")
            SQL.Append("[Address2], ")
            SQL.Append("[Address3], ")
            SQL.Append("[BirthDate], ")
            SQL.Append("[BonusPercent], ")
            SQL.Append("[CellPhone], ")
            SQL.Append("[CityID], ")
            SQL.Append("[CodeID], ")
            SQL.Append("[Comments], ")
            SQL.Append("[DateStamp], ")
            SQL.Append("[Degrees], ")
            SQL.Append("[DepartmentID], ")
            SQL.Append("[DistrictID], ")
            SQL.Append("[Email1], ")
            SQL.Append("[Email2], ")
            SQL.Append("[Exemptions], ")
            SQL.Append("[FaxPhone], ")
            SQL.Append("[FirstName], ")
            SQL.Append("[GenderTypeID], ")
            SQL.Append("[HireDate], ")
            SQL.Append("[HomePhone], ")
            SQL.Append("[IsHourly], ")
            SQL.Append("[IsRehirable], ")
            SQL.Append("[LaborerID], ")
            SQL.Append("[Languages], ")
            SQL.Append("[LastName], ")
            SQL.Append("[LocationID], ")
            SQL.Append("[MiddleName], ")
            SQL.Append("[MobilityTypeID], ")
            SQL.Append("[Name], ")
            SQL.Append("[Number], ")
            SQL.Append("[OfficePhone], ")
            SQL.Append("[PlanID], ")
            SQL.Append("[PositionDate], ")
            SQL.Append("[PositionID], ")
            SQL.Append("[ReferenceID], ")
            SQL.Append("[ReviewDate], ")
            SQL.Append("[Salary], ")
            SQL.Append("[SeparationDate], ")
            SQL.Append("[StatusID], ")
            SQL.Append("[SupervisorEmployeeID], ")
            SQL.Append("[TaxNumber], ")
            SQL.Append("[VeteranTypeID], ")
            SQL.Append("[W4StatusID], ")
            SQL.Append("[ZipCode] ")
            ' From here on, the values follow in the same order as the columns above, separated by
            ' ", ".
            SQL.Append(") VALUES ( ")

            ' Text values are wrapped in double quotes after EscapeText doubles any double quote
            ' inside them. ToString is called on each text property, so a property that is Nothing
            ' throws NullReferenceException. Every text property must therefore hold a string,
            ' possibly empty, before Insert is called.
            SQL.Append("""" & EscapeText(biz.Address1.ToString()) & """")
            SQL.Append(", ")
            SQL.Append("""" & EscapeText(biz.Address2.ToString()) & """")
            SQL.Append(", ")
            SQL.Append("""" & EscapeText(biz.Address3.ToString()) & """")
            SQL.Append(", ")
            ' The date text comes from ToString with no format argument. For a DateTime this
            ' follows the current thread culture's short date and long time patterns, so the same
            ' value can be written differently under another culture. Update writes dates the same
            ' way.
            SQL.Append("'" & biz.BirthDate.ToString() & "'")
            SQL.Append(", ")
            ' Numbers and IDs are written inside single quotes, the same as dates, so every
            ' non-text, non-flag column reaches the database as a quoted literal.
            SQL.Append("'" & biz.BonusPercent.ToString() & "'")
            SQL.Append(", ")
            SQL.Append("""" & EscapeText(biz.CellPhone.ToString()) & """")
            SQL.Append(", ")
            SQL.Append("'" & biz.CityID.ToString() & "'")
            SQL.Append(", ")
            SQL.Append("'" & biz.CodeID.ToString() & "'")
            SQL.Append(", ")
            SQL.Append("""" & EscapeText(biz.Comments.ToString()) & """")
            SQL.Append(", ")
            SQL.Append("'" & biz.DateStamp.ToString() & "'")
            SQL.Append(", ")
            SQL.Append("""" & EscapeText(biz.Degrees.ToString()) & """")
            SQL.Append(", ")
            SQL.Append("'" & biz.DepartmentID.ToString() & "'")
            SQL.Append(", ")
            SQL.Append("'" & biz.DistrictID.ToString() & "'")
            SQL.Append(", ")
            SQL.Append("""" & EscapeText(biz.Email1.ToString()) & """")
            SQL.Append(", ")
            SQL.Append("""" & EscapeText(biz.Email2.ToString()) & """")
            SQL.Append(", ")
            SQL.Append("'" & biz.Exemptions.ToString() & "'")
            SQL.Append(", ")
            SQL.Append("""" & EscapeText(biz.FaxPhone.ToString()) & """")
            SQL.Append(", ")
            SQL.Append("""" & EscapeText(biz.FirstName.ToString()) & """")
            SQL.Append(", ")
            SQL.Append("'" & biz.GenderTypeID.ToString() & "'")
            SQL.Append(", ")
            SQL.Append("'" & biz.HireDate.ToString() & "'")
            SQL.Append(", ")
            SQL.Append("""" & EscapeText(biz.HomePhone.ToString()) & """")
            SQL.Append(", ")
            ' The flags are appended with no quotes. Boolean.ToString gives True or False, which
            ' the statement carries as bare words, and the empty strings concatenated on either
            ' side add nothing.
            SQL.Append("" & biz.IsHourly.ToString() & "")
            SQL.Append(", ")
            SQL.Append("" & biz.IsRehirable.ToString() & "")
            SQL.Append(", ")
            SQL.Append("'" & biz.LaborerID.ToString() & "'")
            SQL.Append(", ")
            SQL.Append("""" & EscapeText(biz.Languages.ToString()) & """")
            SQL.Append(", ")
            SQL.Append("""" & EscapeText(biz.LastName.ToString()) & """")
            SQL.Append(", ")
            SQL.Append("'" & biz.LocationID.ToString() & "'")
            SQL.Append(", ")
            SQL.Append("""" & EscapeText(biz.MiddleName.ToString()) & """")
            SQL.Append(", ")
            SQL.Append("'" & biz.MobilityTypeID.ToString() & "'")
            SQL.Append(", ")
            SQL.Append("""" & EscapeText(biz.Name.ToString()) & """")
            SQL.Append(", ")
            SQL.Append("""" & EscapeText(biz.Number.ToString()) & """")
            SQL.Append(", ")
            SQL.Append("""" & EscapeText(biz.OfficePhone.ToString()) & """")
            SQL.Append(", ")
            SQL.Append("'" & biz.PlanID.ToString() & "'")
            SQL.Append(", ")
            SQL.Append("'" & biz.PositionDate.ToString() & "'")
            SQL.Append(", ")
            SQL.Append("'" & biz.PositionID.ToString() & "'")
            SQL.Append(", ")
            SQL.Append("'" & biz.ReferenceID.ToString() & "'")
            SQL.Append(", ")
            SQL.Append("'" & biz.ReviewDate.ToString() & "'")
            SQL.Append(", ")
            ' ToString with no format follows the current culture here too. For a Double or
            ' Decimal value of 1234.5, the text is 1234.5 or 1234,5 depending on the thread's
            ' decimal separator.
            SQL.Append("'" & biz.Salary.ToString() & "'")
            SQL.Append(", ")
            SQL.Append("'" & biz.SeparationDate.ToString() & "'")
            SQL.Append(", ")
            SQL.Append("'" & biz.StatusID.ToString() & "'")
            SQL.Append(", ")
            ' SupervisorEmployeeID is written as a plain quoted number like the other IDs. No
            ' check is made here that it names an existing employee.
            SQL.Append("'" & biz.SupervisorEmployeeID.ToString() & "'")
            SQL.Append(", ")
            SQL.Append("""" & EscapeText(biz.TaxNumber.ToString()) & """")
            SQL.Append(", ")
            SQL.Append("'" & biz.VeteranTypeID.ToString() & "'")
            SQL.Append(", ")
            SQL.Append("'" & biz.W4StatusID.ToString() & "'")
            SQL.Append(", ")
            ' ZipCode is the last value, so no ", " follows it and the closing parenthesis ends
            ' the list.
            SQL.Append("""" & EscapeText(biz.ZipCode.ToString()) & """")
            SQL.Append(")")

            ' This returns whatever Integer AccessDb.Insert gives back for the statement; the
            ' second argument is always True here.
            Return AccessDb.Insert(SQL.ToString(), True)

        End Function

#End Region

#Region "Update"
        '''<summary>
        ''' Updates a Employee object
        '''</summary>
        '''<remarks>
        ''' This method uses dynamic SQL.
        '''</remarks>
        '''<param name="biz"> The Employee to update </param>
        Public Sub Update(ByVal biz As Employee)

            ' Update writes every column from biz, not only the ones that changed. A property the
            ' caller never loaded or set overwrites the stored value with whatever the object
            ' holds at that moment.
            Dim SQL As New StringBuilder

            ' The statement is built as one UPDATE with a single SET list and a WHERE on the key,
            ' so all columns change in one statement.
            SQL.Append("UPDATE [Employees] ")
            SQL.Append(" SET ")
            ' Quoting follows the same rules as Insert: double quotes with EscapeText for text,
            ' single quotes for dates and numbers, and bare True or False for the two flags.
            SQL.Append(" [Address1]=""" & EscapeText(biz.Address1.ToString()) & """, ")
            SQL.Append(" [Address2]=""" & EscapeText(biz.Address2.ToString()) & """, ")
            SQL.Append(" [Address3]=""" & EscapeText(biz.Address3.ToString()) & """, ")
            SQL.Append(" [BirthDate]='" & biz.BirthDate.ToString() & "', ")
            SQL.Append(" [BonusPercent]='" & biz.BonusPercent.ToString() & "', ")
            SQL.Append(" [CellPhone]=""" & EscapeText(biz.CellPhone.ToString()) & """, ")
            SQL.Append(" [CityID]='" & biz.CityID.ToString() & "', ")
            SQL.Append(" [CodeID]='" & biz.CodeID.ToString() & "', ")
            SQL.Append(" [Comments]=""" & EscapeText(biz.Comments.ToString()) & """, ")
            SQL.Append(" [DateStamp]='" & biz.DateStamp.ToString() & "', ")
            SQL.Append(" [Degrees]=""" & EscapeText(biz.Degrees.ToString()) & """, ")
            SQL.Append(" [DepartmentID]='" & biz.DepartmentID.ToString() & "', ")
            SQL.Append(" [DistrictID]='" & biz.DistrictID.ToString() & "', ")
            SQL.Append(" [Email1]=""" & EscapeText(biz.Email1.ToString()) & """, ")
            SQL.Append(" [Email2]=""" & EscapeText(biz.Email2.ToString()) & """, ")
            SQL.Append(" [Exemptions]='" & biz.Exemptions.ToString() & "', ")
            SQL.Append(" [FaxPhone]=""" & EscapeText(biz.FaxPhone.ToString()) & """, ")
            SQL.Append(" [FirstName]=""" & EscapeText(biz.FirstName.ToString()) & """, ")
            SQL.Append(" [GenderTypeID]='" & biz.GenderTypeID.ToString() & "', ")
            SQL.Append(" [HireDate]='" & biz.HireDate.ToString() & "', ")
            SQL.Append(" [HomePhone]=""" & EscapeText(biz.HomePhone.ToString()) & """, ")
            ' The flag assignments have no quotes around the value, matching Insert, so the column
            ' receives the word True or False.
            SQL.Append(" [IsHourly]=" & biz.IsHourly.ToString() & ", ")
            SQL.Append(" [IsRehirable]=" & biz.IsRehirable.ToString() & ", ")
            SQL.Append(" [LaborerID]='" & biz.LaborerID.ToString() & "', ")
            SQL.Append(" [Languages]=""" & EscapeText(biz.Languages.ToString()) & """, ")
            SQL.Append(" [LastName]=""" & EscapeText(biz.LastName.ToString()) & """, ")
            SQL.Append(" [LocationID]='" & biz.LocationID.ToString() & "', ")
            SQL.Append(" [MiddleName]=""" & EscapeText(biz.MiddleName.ToString()) & """, ")
            SQL.Append(" [MobilityTypeID]='" & biz.MobilityTypeID.ToString() & "', ")
            SQL.Append(" [Name]=""" & EscapeText(biz.Name.ToString()) & """, ")
            SQL.Append(" [Number]=""" & EscapeText(biz.Number.ToString()) & """, ")
            SQL.Append(" [OfficePhone]=""" & EscapeText(biz.OfficePhone.ToString()) & """, ")
            SQL.Append(" [PlanID]='" & biz.PlanID.ToString() & "', ")
            ' Dates are written with culture-dependent ToString, as in Insert, so an object read
            ' and written back under the same culture round-trips the same text form.
            SQL.Append(" [PositionDate]='" & biz.PositionDate.ToString() & "', ")
            SQL.Append(" [PositionID]='" & biz.PositionID.ToString() & "', ")
            SQL.Append(" [ReferenceID]='" & biz.ReferenceID.ToString() & "', ")
            SQL.Append(" [ReviewDate]='" & biz.ReviewDate.ToString() & "', ")
            SQL.Append(" [Salary]='" & biz.Salary.ToString() & "', ")
            SQL.Append(" [SeparationDate]='" & biz.SeparationDate.ToString() & "', ")
            SQL.Append(" [StatusID]='" & biz.StatusID.ToString() & "', ")
            SQL.Append(" [SupervisorEmployeeID]='" & biz.SupervisorEmployeeID.ToString() & "', ")
            SQL.Append(" [TaxNumber]=""" & EscapeText(biz.TaxNumber.ToString()) & """, ")
            SQL.Append(" [VeteranTypeID]='" & biz.VeteranTypeID.ToString() & "', ")
            SQL.Append(" [W4StatusID]='" & biz.W4StatusID.ToString() & "', ")
            ' The last SET item ends with a space, not a comma. A column added after ZipCode needs
            ' a comma inserted before it and none after it.
            SQL.Append(" [ZipCode]=""" & EscapeText(biz.ZipCode.ToString()) & """ ")
            ' EmployeeID only selects the row and is never in the SET list, so Update cannot
            ' change a key. If no row has this key, the statement changes nothing.
            SQL.Append(" WHERE [EmployeeID]=" & biz.EmployeeID.ToString())

            ' Any value AccessDb.Update returns is discarded, so this method gives callers no
            ' count of affected rows.
            AccessDb.Update(SQL.ToString())

        End Sub

        ' Doubles embedded quotes so a text value stays inside its SQL literal
        Private Shared Function EscapeText(ByVal value As String) As String
            ' For example, a text of 6 inch "shelf" becomes 6 inch ""shelf"", which inside the
            ' surrounding double quotes reads back as the original. Single quotes pass through
            ' unchanged because text literals here are delimited by double quotes. A value of
            ' Nothing makes Replace throw NullReferenceException.
            Return value.Replace("""", """""")
        End Function
#End Region

#Region "Delete"
        '''<summary>
        ''' Deletes a Employee object
        '''</summary>
        '''<remarks>
        ''' This method uses dynamic SQL.
        '''</remarks>
        '''<param name="EmployeeID"> Original EmployeeID </param>
        Public Sub Delete(ByVal EmployeeID As System.Int32)

            ' Any exception is caught and rethrown by Throw with no operand, which keeps the
            ' original stack trace. Callers therefore see the same failure they would see without
            ' the block.
            Try

                Dim SQL As New StringBuilder
                ' DELETE * FROM is the Access SQL form of DELETE. The key enters as unquoted
                ' Integer text, as in GetByPrimaryKey.
                SQL.Append("DELETE * FROM [Employees] WHERE ")
                SQL.Append(" [EmployeeID]=" & EmployeeID.ToString())
                ' The statement is run through GetDataTable, and any table it returns is
                ' discarded. Whether a row existed for the key cannot be told from here.
                AccessDb.GetDataTable(SQL.ToString())

            Catch ex As Exception
                Throw
            End Try

        End Sub

        '''<summary>
        ''' Deletes Employee objects
        '''</summary>
        '''<remarks>
        ''' This method uses dynamic SQL.
        '''</remarks>
        '''<param name="WhereSQL"> Filter condition </param>
        Public Sub DeleteWhere(ByVal WhereSQL As String)

            Dim SQL As New StringBuilder
            ' WhereSQL is appended exactly as in GetEmployeesWhere, and every row it matches is
            ' removed, so a condition such as 1=1 empties the table. An empty string leaves a bare
            ' WHERE.
            SQL.Append("DELETE * FROM [Employees] WHERE ")
            SQL.Append(WhereSQL)
            ' No statement is issued against the child tables read below, such as [Days] or
            ' [Wages]. Their rows for a removed employee are not touched by this method.
            AccessDb.GetDataTable(SQL.ToString())

        End Sub

#End Region

#Region "Reverse Foreign Key GetBy Methods"

        ''' <summary>
        ''' Each reverse lookup selects the rows of one child table whose EmployeeID equals
        ''' biz.EmployeeID and builds one object per row through the child type's constructor. Only
        ''' biz.EmployeeID is read from biz, so an Employee holding just its key is enough, but biz
        ''' must not be Nothing.
        ''' </summary>
        Public Function GetDays(ByVal biz As Employee) As List(Of Day)

            Dim SQL As New StringBuilder
            SQL.Append("SELECT * FROM [Days] ")
            SQL.Append(" WHERE ")
            ' The column is qualified with the table name. The key enters as unquoted Integer
            ' text, so the clause reads, for example, [Days].[EmployeeID]=42.
            SQL.Append(" [Days].[EmployeeID]=" & biz.EmployeeID.ToString())

            Dim dt As DataTable = AccessDb.GetDataTable(SQL.ToString())

            ' A child table with no rows for this employee yields an empty list, never Nothing.
            ' The same holds for every lookup below.
            Dim results As New List(Of Day)
            ' These locals are declared once and overwritten on every pass. Each one is reassigned
            ' before the constructor call, so no value carries over from the previous row.
            Dim dayID As Integer
            Dim employeeID As Integer
            Dim overtime As Double
            Dim statusID As Integer
            Dim value As Double
            Dim weekDayID As Integer
            Dim weekID As Integer
            For i As Integer = 0 To dt.Rows.Count - 1
                Dim row As DataRow = dt.Rows(i)
                dayID = dbUtility.NullToZero(row("DayID"))
                employeeID = dbUtility.NullToZero(row("EmployeeID"))
                ' overtime and value are Double locals. Each local's declared type fixes the type
                ' handed to the constructor, whatever the helper returns.
                overtime = dbUtility.NullToZero(row("Overtime"))
                statusID = dbUtility.NullToZero(row("StatusID"))
                value = dbUtility.NullToZero(row("Value"))
                weekDayID = dbUtility.NullToZero(row("WeekDayID"))
                weekID = dbUtility.NullToZero(row("WeekID"))
                ' The arguments are positional and must follow the Day constructor's parameter
                ' order. Swapping two Integer values, such as statusID and weekDayID, would still
                ' compile and quietly mix them up.
                results.Add(New Day(dayID, employeeID, overtime, statusID, value, weekDayID, weekID))
            Next
            Return results
        End Function

        ''' <summary>
        ''' This follows the same pattern as GetDays, against [Accruals], with three date columns
        ''' read through NullToDate.
        ''' </summary>
        Public Function GetAccruals(ByVal biz As Employee) As List(Of Accrual)

            Dim SQL As New StringBuilder
            SQL.Append("SELECT * FROM [Accruals] ")
            SQL.Append(" WHERE ")
            SQL.Append(" [Accruals].[EmployeeID]=" & biz.EmployeeID.ToString())

            Dim dt As DataTable = AccessDb.GetDataTable(SQL.ToString())

            Dim results As New List(Of Accrual)
            Dim accrualID As Integer
            Dim accountID As Integer
            Dim comment As String
            Dim dateStamp As DateTime
            Dim employeeID As Integer
            Dim endDate As DateTime
            Dim startDate As DateTime
            Dim taken As Double
            For i As Integer = 0 To dt.Rows.Count - 1
                Dim row As DataRow = dt.Rows(i)
                accrualID = dbUtility.NullToZero(row("AccrualID"))
                accountID = dbUtility.NullToZero(row("AccountID"))
                comment = dbUtility.NullToString(row("Comment"))
                dateStamp = dbUtility.NullToDate(row("DateStamp"))
                employeeID = dbUtility.NullToZero(row("EmployeeID"))
                endDate = dbUtility.NullToDate(row("EndDate"))
                startDate = dbUtility.NullToDate(row("StartDate"))
                taken = dbUtility.NullToZero(row("Taken"))
                ' endDate is passed before startDate. Both are DateTime locals, so exchanging them
                ' would compile and store reversed dates.
                results.Add(New Accrual(accrualID, accountID, comment, dateStamp, employeeID, endDate, startDate, taken))
            Next
            Return results
        End Function

        ''' <summary>
        ''' This follows the same pattern against [Annuals]; residual and value are adjacent Double
        ''' arguments, so their order matters in the same way.
        ''' </summary>
        Public Function GetAnnuals(ByVal biz As Employee) As List(Of Annual)

            Dim SQL As New StringBuilder
            SQL.Append("SELECT * FROM [Annuals] ")
            SQL.Append(" WHERE ")
            SQL.Append(" [Annuals].[EmployeeID]=" & biz.EmployeeID.ToString())

            Dim dt As DataTable = AccessDb.GetDataTable(SQL.ToString())

            Dim results As New List(Of Annual)
            Dim annualID As Integer
            Dim accountID As Integer
            Dim dateStamp As DateTime
            Dim employeeID As Integer
            Dim residual As Double
            Dim value As Double
            For i As Integer = 0 To dt.Rows.Count - 1
                Dim row As DataRow = dt.Rows(i)
                annualID = dbUtility.NullToZero(row("AnnualID"))
                accountID = dbUtility.NullToZero(row("AccountID"))
                dateStamp = dbUtility.NullToDate(row("DateStamp"))
                employeeID = dbUtility.NullToZero(row("EmployeeID"))
                residual = dbUtility.NullToZero(row("Residual"))
                value = dbUtility.NullToZero(row("Value"))
                results.Add(New Annual(annualID, accountID, dateStamp, employeeID, residual, value))
            Next
            Return results
        End Function

        ''' <summary>
        ''' This follows the same pattern against [Documents], mapping eleven columns, including the
        ''' IsValid and IsVoid flags read through NullToBool.
        ''' </summary>
        Public Function GetDocuments(ByVal biz As Employee) As List(Of Document)

            Dim SQL As New StringBuilder
            SQL.Append("SELECT * FROM [Documents] ")
            SQL.Append(" WHERE ")
            SQL.Append(" [Documents].[EmployeeID]=" & biz.EmployeeID.ToString())

            Dim dt As DataTable = AccessDb.GetDataTable(SQL.ToString())

            Dim results As New List(Of Document)
            Dim documentID As Integer
            Dim comments As String
            Dim dateStamp As DateTime
            Dim documentTypeID As Integer
            Dim employeeID As Integer
            Dim expirationDate As DateTime
            Dim fileURL As String
            Dim isValid As Boolean
            Dim isVoid As Boolean
            Dim name As String
            Dim number As String
            For i As Integer = 0 To dt.Rows.Count - 1
                Dim row As DataRow = dt.Rows(i)
                documentID = dbUtility.NullToZero(row("DocumentID"))
                comments = dbUtility.NullToString(row("Comments"))
                dateStamp = dbUtility.NullToDate(row("DateStamp"))
                documentTypeID = dbUtility.NullToZero(row("DocumentTypeID"))
                employeeID = dbUtility.NullToZero(row("EmployeeID"))
                expirationDate = dbUtility.NullToDate(row("ExpirationDate"))
                fileURL = dbUtility.NullToString(row("FileURL"))
                isValid = dbUtility.NullToBool(row("IsValid"))
                isVoid = dbUtility.NullToBool(row("IsVoid"))
                name = dbUtility.NullToString(row("Name"))
                number = dbUtility.NullToString(row("Number"))
                ' Eleven positional arguments are passed. The adjacent flags isValid and isVoid,
                ' and the Strings name and number, would each still compile if swapped.
                results.Add(New Document(documentID, comments, dateStamp, documentTypeID, employeeID, expirationDate, fileURL, isValid, isVoid, name, number))
            Next
            Return results
        End Function

        ''' <summary>
        ''' This follows the same pattern against [Grants], with IsEnrolled as the only flag and
        ''' value held as a Double.
        ''' </summary>
        Public Function GetGrants(ByVal biz As Employee) As List(Of Grant)

            Dim SQL As New StringBuilder
            SQL.Append("SELECT * FROM [Grants] ")
            SQL.Append(" WHERE ")
            SQL.Append(" [Grants].[EmployeeID]=" & biz.EmployeeID.ToString())

            Dim dt As DataTable = AccessDb.GetDataTable(SQL.ToString())

            Dim results As New List(Of Grant)
            Dim grantID As Integer
            Dim dateStamp As DateTime
            Dim eligibilityDate As DateTime
            Dim employeeID As Integer
            Dim isEnrolled As Boolean
            Dim notes As String
            Dim number As String
            Dim value As Double
            For i As Integer = 0 To dt.Rows.Count - 1
                Dim row As DataRow = dt.Rows(i)
                grantID = dbUtility.NullToZero(row("GrantID"))
                dateStamp = dbUtility.NullToDate(row("DateStamp"))
                eligibilityDate = dbUtility.NullToDate(row("EligibilityDate"))
                employeeID = dbUtility.NullToZero(row("EmployeeID"))
                isEnrolled = dbUtility.NullToBool(row("IsEnrolled"))
                notes = dbUtility.NullToString(row("Notes"))
                number = dbUtility.NullToString(row("Number"))
                value = dbUtility.NullToZero(row("Value"))
                results.Add(New Grant(grantID, dateStamp, eligibilityDate, employeeID, isEnrolled, notes, number, value))
            Next
            Return results
        End Function

        ''' <summary>
        ''' [Photos] carries only three columns here, so each row maps to the PhotoID, EmployeeID
        ''' and FileURL arguments.
        ''' </summary>
        Public Function GetPhotos(ByVal biz As Employee) As List(Of Photo)

            Dim SQL As New StringBuilder
            SQL.Append("SELECT * FROM [Photos] ")
            SQL.Append(" WHERE ")
            SQL.Append(" [Photos].[EmployeeID]=" & biz.EmployeeID.ToString())

            Dim dt As DataTable = AccessDb.GetDataTable(SQL.ToString())

            Dim results As New List(Of Photo)
            Dim photoID As Integer
            Dim employeeID As Integer
            Dim fileURL As String
            For i As Integer = 0 To dt.Rows.Count - 1
                Dim row As DataRow = dt.Rows(i)
                photoID = dbUtility.NullToZero(row("PhotoID"))
                employeeID = dbUtility.NullToZero(row("EmployeeID"))
                fileURL = dbUtility.NullToString(row("FileURL"))
                results.Add(New Photo(photoID, employeeID, fileURL))
            Next
            Return results
        End Function

        ''' <summary>
        ''' This follows the same pattern against [Reviews]. score is an Integer local, so the
        ''' helper's result is converted to Integer on assignment.
        ''' </summary>
        Public Function GetReviews(ByVal biz As Employee) As List(Of Review)

            Dim SQL As New StringBuilder
            SQL.Append("SELECT * FROM [Reviews] ")
            SQL.Append(" WHERE ")
            SQL.Append(" [Reviews].[EmployeeID]=" & biz.EmployeeID.ToString())

            Dim dt As DataTable = AccessDb.GetDataTable(SQL.ToString())

            Dim results As New List(Of Review)
            Dim reviewID As Integer
            Dim comments As String
            Dim dateStamp As DateTime
            Dim employeeID As Integer
            Dim isCompleted As Boolean
            Dim name As String
            Dim reviewDate As DateTime
            Dim reviewTypeID As Integer
            Dim score As Integer
            For i As Integer = 0 To dt.Rows.Count - 1
                Dim row As DataRow = dt.Rows(i)
                reviewID = dbUtility.NullToZero(row("ReviewID"))
                comments = dbUtility.NullToString(row("Comments"))
                dateStamp = dbUtility.NullToDate(row("DateStamp"))
                employeeID = dbUtility.NullToZero(row("EmployeeID"))
                isCompleted = dbUtility.NullToBool(row("IsCompleted"))
                name = dbUtility.NullToString(row("Name"))
                reviewDate = dbUtility.NullToDate(row("ReviewDate"))
                reviewTypeID = dbUtility.NullToZero(row("ReviewTypeID"))
                score = dbUtility.NullToZero(row("Score"))
                results.Add(New Review(reviewID, comments, dateStamp, employeeID, isCompleted, name, reviewDate, reviewTypeID, score))
            Next
            Return results
        End Function

        ''' <summary>
        ''' This follows the same pattern against [Successions]. probability and risk are adjacent
        ''' Integer arguments, so their order must match the constructor.
        ''' </summary>
        Public Function GetSuccessions(ByVal biz As Employee) As List(Of Succession)

            Dim SQL As New StringBuilder
            SQL.Append("SELECT * FROM [Successions] ")
            SQL.Append(" WHERE ")
            SQL.Append(" [Successions].[EmployeeID]=" & biz.EmployeeID.ToString())

            Dim dt As DataTable = AccessDb.GetDataTable(SQL.ToString())

            Dim results As New List(Of Succession)
            Dim successionID As Integer
            Dim dateStamp As DateTime
            Dim departmentID As Integer
            Dim eligibilityDate As DateTime
            Dim employeeID As Integer
            Dim locationID As Integer
            Dim positionID As Integer
            Dim probability As Integer
            Dim risk As Integer
            For i As Integer = 0 To dt.Rows.Count - 1
                Dim row As DataRow = dt.Rows(i)
                successionID = dbUtility.NullToZero(row("SuccessionID"))
                dateStamp = dbUtility.NullToDate(row("DateStamp"))
                departmentID = dbUtility.NullToZero(row("DepartmentID"))
                eligibilityDate = dbUtility.NullToDate(row("EligibilityDate"))
                employeeID = dbUtility.NullToZero(row("EmployeeID"))
                locationID = dbUtility.NullToZero(row("LocationID"))
                positionID = dbUtility.NullToZero(row("PositionID"))
                probability = dbUtility.NullToZero(row("Probability"))
                risk = dbUtility.NullToZero(row("Risk"))
                results.Add(New Succession(successionID, dateStamp, departmentID, eligibilityDate, employeeID, locationID, positionID, probability, risk))
            Next
            Return results
        End Function

        ''' <summary>
        ''' This follows the same pattern against [Targets]. value and year are both Integer locals
        ''' here, unlike the Double value used in GetDays and GetAnnuals.
        ''' </summary>
        Public Function GetTargets(ByVal biz As Employee) As List(Of Target)

            Dim SQL As New StringBuilder
            SQL.Append("SELECT * FROM [Targets] ")
            SQL.Append(" WHERE ")
            SQL.Append(" [Targets].[EmployeeID]=" & biz.EmployeeID.ToString())

            Dim dt As DataTable = AccessDb.GetDataTable(SQL.ToString())

            Dim results As New List(Of Target)
            Dim targetID As Integer
            Dim dateStamp As DateTime
            Dim employeeID As Integer
            Dim isEligible As Boolean
            Dim name As String
            Dim value As Integer
            Dim year As Integer
            For i As Integer = 0 To dt.Rows.Count - 1
                Dim row As DataRow = dt.Rows(i)
                targetID = dbUtility.NullToZero(row("TargetID"))
                dateStamp = dbUtility.NullToDate(row("DateStamp"))
                employeeID = dbUtility.NullToZero(row("EmployeeID"))
                isEligible = dbUtility.NullToBool(row("IsEligible"))
                name = dbUtility.NullToString(row("Name"))
                value = dbUtility.NullToZero(row("Value"))
                year = dbUtility.NullToZero(row("Year"))
                results.Add(New Target(targetID, dateStamp, employeeID, isEligible, name, value, year))
            Next
            Return results
        End Function

        ''' <summary>
        ''' This follows the same pattern against [Wages], mapping twelve columns into twelve
        ''' positional arguments.
        ''' </summary>
        Public Function GetWages(ByVal biz As Employee) As List(Of Wage)

            Dim SQL As New StringBuilder
            SQL.Append("SELECT * FROM [Wages] ")
            SQL.Append(" WHERE ")
            SQL.Append(" [Wages].[EmployeeID]=" & biz.EmployeeID.ToString())

            Dim dt As DataTable = AccessDb.GetDataTable(SQL.ToString())

            Dim results As New List(Of Wage)
            Dim wageID As Integer
            Dim employeeID As Integer
            Dim federal As Double
            Dim insurance As Double
            Dim medicare As Double
            Dim other As Double
            Dim overtimeRate As Double
            Dim socialSecurity As Double
            Dim state As Double
            Dim taxStatus As Integer
            Dim value As Double
            Dim wageTypeID As Integer
            For i As Integer = 0 To dt.Rows.Count - 1
                Dim row As DataRow = dt.Rows(i)
                wageID = dbUtility.NullToZero(row("WageID"))
                employeeID = dbUtility.NullToZero(row("EmployeeID"))
                federal = dbUtility.NullToZero(row("Federal"))
                insurance = dbUtility.NullToZero(row("Insurance"))
                medicare = dbUtility.NullToZero(row("Medicare"))
                other = dbUtility.NullToZero(row("Other"))
                overtimeRate = dbUtility.NullToZero(row("OvertimeRate"))
                socialSecurity = dbUtility.NullToZero(row("SocialSecurity"))
                state = dbUtility.NullToZero(row("State"))
                taxStatus = dbUtility.NullToZero(row("TaxStatus"))
                value = dbUtility.NullToZero(row("Value"))
                wageTypeID = dbUtility.NullToZero(row("WageTypeID"))
                ' Eight of these arguments are Double: federal, insurance, medicare, other,
                ' overtimeRate, socialSecurity, state and value. A slip in their order would
                ' compile unnoticed, so the order must track the Wage constructor exactly.
                results.Add(New Wage(wageID, employeeID, federal, insurance, medicare, other, overtimeRate, socialSecurity, state, taxStatus, value, wageTypeID))
            Next
            Return results
        End Function

#End Region

#Region "Math"

        ''' <summary>
        ''' Count loads every row of [Employees] and returns the DataTable's row count, so its cost
        ''' grows with the table size. An empty table returns 0.
        ''' </summary>
        Public Function Count() As Integer

            Dim SQL As New StringBuilder
            SQL.Append("SELECT * FROM [Employees]")

            ' The rows are fetched only to be counted. The same SELECT in GetAllEmployees also
            ' maps each row, which this method skips.
            Dim dt As DataTable = AccessDb.GetDataTable(SQL.ToString())
            Return dt.Rows.Count

        End Function

#End Region

    End Class
End Namespace
