Option Explicit On 
Option Strict On

Imports System
Imports Microsoft.VisualBasic
Imports System.Data
Imports System.Text

Namespace Database.Access

    ''' <summary>
    ''' Contains the Data Access mechanism for the Location class.
    ''' </summary>
    Public Class LocationDAO

        ''' <summary>
        ''' The constructor only calls InitializeClass, whose body is empty, so an instance keeps no
        ''' fields. Every method below builds its own SQL text, sends it through AccessDb and maps
        ''' the result itself, so calls can be made in any order on one shared instance or on new
        ''' ones.
        ''' </summary>
        Public Sub New()
            InitializeClass()
        End Sub

        Private Sub InitializeClass()

        End Sub

        ''' <summary>
        ''' Doubles the double quotes in a text value so it can sit inside a quoted SQL literal.
        ''' </summary>
        Private Shared Function EscapeText(ByVal value As String) As String
            ' Inside a double-quoted SQL literal, a doubled quote stands for one quote character.
            ' For example, Bob's "Best" Shop becomes Bob's ""Best"" Shop, and Insert and Update
            ' then wrap it in quotes. Single quotes are left alone because those literals are
            ' delimited by double quotes. A Nothing value would throw here, but the callers call
            ' ToString on the property first, so they already need non-Nothing strings.
            Return value.Replace("""", """""")
        End Function

        ''' <summary>
        ''' Extracts a single Location from the database.
        ''' This is called when the class is first needed to load an instance into memory.
        ''' </summary>
        ''' <param name="LocationID">Primary Key</param>
        ''' <returns>Location</returns>
        Public Function GetByPrimaryKey(ByVal LocationID As Int32) As Common.Business.Location

            ' The key is an Int32 and goes into the text through ToString, so only digits and a
            ' possible minus sign reach the SQL. For example, 42 yields SELECT * FROM [Locations]
            ' WHERE  [LocationID]=42, and the doubled space is harmless.
            Dim sbSQL As New StringBuilder

            'build the sql 
            sbSQL.Append("SELECT * FROM [Locations] WHERE ")

            'specify the search criteria
            sbSQL.Append(" [LocationID]=" & LocationID.ToString)

            'call the data access component
            Dim dt As DataTable
            ' Every read in this class goes through AccessDb.GetDataTable and works only on the
            ' DataTable it returns.
            dt = AccessDb.GetDataTable(sbSQL.ToString)

            'extract the first row
            Dim row As DataRow = Nothing
            ' No check is made for an empty result. If no location has this ID, Rows(0) throws
            ' IndexOutOfRangeException, so callers must pass a key that exists. If more than one
            ' row matched, the others would be ignored.
            row = dt.Rows(0)

            'load the business object
            Dim biz As New Common.Business.Location

            ' Each column is passed through a dbUtility helper and then CType to the property's
            ' type. A column missing from the result makes row.Item throw ArgumentException. A
            ' value that will not convert makes CType throw InvalidCastException. The assignments
            ' run in alphabetical column order after the key, and GetLocationsWhere and
            ' GetAllLocations repeat the same pattern.
            biz.LocationID = CType(dbUtility.NullToZero(row.Item("LocationID")), Int32)
            biz.Address1 = CType(dbUtility.NullToString(row.Item("Address1")), String)
            biz.Address2 = CType(dbUtility.NullToString(row.Item("Address2")), String)
            biz.Address3 = CType(dbUtility.NullToString(row.Item("Address3")), String)
            biz.CompanyID = CType(dbUtility.NullToZero(row.Item("CompanyID")), Int32)
            biz.CountryID = CType(dbUtility.NullToZero(row.Item("CountryID")), Int32)
            biz.FaxNumber = CType(dbUtility.NullToString(row.Item("FaxNumber")), String)
            biz.Locality = CType(dbUtility.NullToString(row.Item("Locality")), String)
            biz.Name = CType(dbUtility.NullToString(row.Item("Name")), String)
            biz.Phone1 = CType(dbUtility.NullToString(row.Item("Phone1")), String)
            biz.Phone2 = CType(dbUtility.NullToString(row.Item("Phone2")), String)
            biz.PostalCode = CType(dbUtility.NullToString(row.Item("PostalCode")), String)
            biz.ShortName = CType(dbUtility.NullToString(row.Item("ShortName")), String)
            biz.Territory = CType(dbUtility.NullToString(row.Item("Territory")), String)

            ' The returned object is new on every call, so changes to it do not touch the
            ' DataTable or the database until Update is called.
            Return biz

        End Function

        ''' <summary>
        ''' Extracts a Generic List of Location's from the database.
        ''' This is called when a custom list is needed.
        ''' </summary>
        ''' <param name="WhereSQL">Contains the custom portion of the SELECT WHERE clause.</param>
        ''' <returns>Generic List Location</returns>
        Public Function GetLocationsWhere(ByVal WhereSQL As String) As List(Of Common.Business.Location)

            ' Same row-to-object mapping as GetByPrimaryKey, but the caller decides which rows
            ' come back, and zero matches give an empty list rather than an exception.
            Dim sbSQL As New StringBuilder

            'build the sql 
            sbSQL.Append("SELECT * FROM [Locations] WHERE ")
            ' WhereSQL is appended as it stands after the WHERE keyword. The caller must pass only
            ' the condition text, for example [CompanyID]=3, in syntax the database accepts, and
            ' text values inside it must already be quoted and escaped.
            sbSQL.Append(WhereSQL)

            'call the data access component
            Dim dt As DataTable
            dt = AccessDb.GetDataTable(sbSQL.ToString)

            Dim row As DataRow = Nothing

            'load the business object
            Dim biz As Common.Business.Location
            Dim arr As List(Of Common.Business.Location)
            arr = New List(Of Common.Business.Location)

            ' The loop runs from 0 to Count - 1, so an empty table skips the body and the method
            ' returns an empty list, not Nothing.
            For index As Int32 = 0 To dt.Rows.Count - 1
                row = dt.Rows(index)

                ' A new Location is created on each pass, so every list entry is a separate object
                ' and not one instance overwritten repeatedly.
                biz = New Common.Business.Location()

                biz.LocationID = CType(dbUtility.NullToZero(row.Item("LocationID")), Int32)
                biz.Address1 = CType(dbUtility.NullToString(row.Item("Address1")), String)
                biz.Address2 = CType(dbUtility.NullToString(row.Item("Address2")), String)
                biz.Address3 = CType(dbUtility.NullToString(row.Item("Address3")), String)
                biz.CompanyID = CType(dbUtility.NullToZero(row.Item("CompanyID")), Int32)
                biz.CountryID = CType(dbUtility.NullToZero(row.Item("CountryID")), Int32)
                biz.FaxNumber = CType(dbUtility.NullToString(row.Item("FaxNumber")), String)
                biz.Locality = CType(dbUtility.NullToString(row.Item("Locality")), String)
                biz.Name = CType(dbUtility.NullToString(row.Item("Name")), String)
                biz.Phone1 = CType(dbUtility.NullToString(row.Item("Phone1")), String)
                biz.Phone2 = CType(dbUtility.NullToString(row.Item("Phone2")), String)
                biz.PostalCode = CType(dbUtility.NullToString(row.Item("PostalCode")), String)
                biz.ShortName = CType(dbUtility.NullToString(row.Item("ShortName")), String)
                biz.Territory = CType(dbUtility.NullToString(row.Item("Territory")), String)

                ' Rows are added in the order the DataTable returned them. No ORDER BY is sent, so
                ' callers should not rely on any ordering.
                arr.Add(biz)

            Next index

            Return arr

        End Function

        ''' <summary>
        ''' Extracts a typed DataTable from the database.
        ''' This is called when a custom table is needed.
        ''' </summary>
        ''' <param name="WhereSQL">Contains the custom portion of the SELECT WHERE clause.</param>
        ''' <returns>LocationTable</returns>
        Public Function GetLocationTableWhere(ByVal WhereSQL As String) As Schema.LocationTable

            ' Runs the same WHERE query as GetLocationsWhere but copies the values into a
            ' Schema.LocationTable instead of business objects. This suits callers that bind to or
            ' work with a DataTable.
            Dim sbSQL As New StringBuilder

            'build the sql 
            sbSQL.Append("SELECT * FROM [Locations] WHERE ")
            sbSQL.Append(WhereSQL)

            'call the data access component
            Dim dt As DataTable
            dt = AccessDb.GetDataTable(sbSQL.ToString)

            Dim row As DataRow = Nothing

            'load the typed table

            Dim tbl As New Schema.LocationTable
            Dim rowLocation As Schema.LocationRow = Nothing

            For index As Int32 = 0 To dt.Rows.Count - 1
                row = dt.Rows(index)

                ' The row comes from tbl, so it has that table's typed columns. It becomes part of
                ' tbl only when AddLocationRow is called after all fields are set.
                rowLocation = tbl.NewLocationRow()

                rowLocation.LocationID = CType(dbUtility.NullToZero(row.Item("LocationID")), Int32)
                rowLocation.Address1 = CType(dbUtility.NullToString(row.Item("Address1")), String)
                rowLocation.Address2 = CType(dbUtility.NullToString(row.Item("Address2")), String)
                rowLocation.Address3 = CType(dbUtility.NullToString(row.Item("Address3")), String)
                rowLocation.CompanyID = CType(dbUtility.NullToZero(row.Item("CompanyID")), Int32)
                rowLocation.CountryID = CType(dbUtility.NullToZero(row.Item("CountryID")), Int32)
                rowLocation.FaxNumber = CType(dbUtility.NullToString(row.Item("FaxNumber")), String)
                rowLocation.Locality = CType(dbUtility.NullToString(row.Item("Locality")), String)
                rowLocation.Name = CType(dbUtility.NullToString(row.Item("Name")), String)
                rowLocation.Phone1 = CType(dbUtility.NullToString(row.Item("Phone1")), String)
                rowLocation.Phone2 = CType(dbUtility.NullToString(row.Item("Phone2")), String)
                rowLocation.PostalCode = CType(dbUtility.NullToString(row.Item("PostalCode")), String)
                rowLocation.ShortName = CType(dbUtility.NullToString(row.Item("ShortName")), String)
                rowLocation.Territory = CType(dbUtility.NullToString(row.Item("Territory")), String)

                ' Adding after the fields are filled means the row enters tbl fully populated. An
                ' empty result leaves tbl with no rows.
                tbl.AddLocationRow(rowLocation)

            Next index

            ' The new table holds copies of the values, so it is independent of dt, which goes out
            ' of scope here.
            Return tbl

        End Function

        ''' <summary>
        ''' Extracts a Generic List of all Location's from the database.
        ''' </summary>
        ''' <returns>Generic List Location</returns>
        Public Function GetAllLocations() As List(Of Common.Business.Location)

            ' There is no WHERE clause, so every location row is read and mapped. The cost grows
            ' with the table size.
            Dim sbSQL As New StringBuilder

            'build the sql 
            sbSQL.Append("SELECT * FROM [Locations]")

            'call the data access component
            Dim dt As DataTable
            dt = AccessDb.GetDataTable(sbSQL.ToString)

            Dim row As DataRow = Nothing

            'load the business object
            Dim biz As Common.Business.Location
            Dim arr As List(Of Common.Business.Location)
            arr = New List(Of Common.Business.Location)

            ' This is the same per-row mapping as GetLocationsWhere. Keep the three copies in step
            ' when a column is added or renamed.
            For index As Int32 = 0 To dt.Rows.Count - 1
                row = dt.Rows(index)

                biz = New Common.Business.Location()

                biz.LocationID = CType(dbUtility.NullToZero(row.Item("LocationID")), Int32)
                biz.Address1 = CType(dbUtility.NullToString(row.Item("Address1")), String)
                biz.Address2 = CType(dbUtility.NullToString(row.Item("Address2")), String)
                biz.Address3 = CType(dbUtility.NullToString(row.Item("Address3")), String)
                biz.CompanyID = CType(dbUtility.NullToZero(row.Item("CompanyID")), Int32)
                biz.CountryID = CType(dbUtility.NullToZero(row.Item("CountryID")), Int32)
                biz.FaxNumber = CType(dbUtility.NullToString(row.Item("FaxNumber")), String)
                biz.Locality = CType(dbUtility.NullToString(row.Item("Locality")), String)
                biz.Name = CType(dbUtility.NullToString(row.Item("Name")), String)
                biz.Phone1 = CType(dbUtility.NullToString(row.Item("Phone1")), String)
                biz.Phone2 = CType(dbUtility.NullToString(row.Item("Phone2")), String)
                biz.PostalCode = CType(dbUtility.NullToString(row.Item("PostalCode")), String)
                biz.ShortName = CType(dbUtility.NullToString(row.Item("ShortName")), String)
                biz.Territory = CType(dbUtility.NullToString(row.Item("Territory")), String)

                arr.Add(biz)

            Next index

            Return arr

        End Function

        ''' <summary>
        ''' Inserts a new Location record.
        ''' </summary>
        ''' <param name="biz">The business object to insert.</param>
        ''' <returns>LocationID</returns>
        Public Function Insert(ByVal biz As Common.Business.Location) As Int32

            ' The INSERT text lists columns and then values. The two lists are matched by
            ' position, so any column added, removed or reordered in one list must be changed at
            ' the same place in the other.
            Dim sbSQL As New StringBuilder

            'build the insert statement
            sbSQL.Append("INSERT INTO [Locations] ( ")
            ' LocationID is not in the column list. The key value comes back only through the
            ' return value of AccessDb.Insert further down.
            sbSQL.Append("[Address1], ")
            sbSQL.Append("[Address2], ")
            sbSQL.Append("[Address3], ")
            sbSQL.Append("[CompanyID], ")
            sbSQL.Append("[CountryID], ")
            sbSQL.Append("[FaxNumber], ")
            sbSQL.Append("[Locality], ")
            sbSQL.Append("[Name], ")
            sbSQL.Append("[Phone1], ")
            sbSQL.Append("[Phone2], ")
            sbSQL.Append("[PostalCode], ")
            sbSQL.Append("[ShortName], ")
            sbSQL.Append("[Territory] ")
            ' Everything before this point is the column list. From here each value is appended
            ' with a ", " separator, and the closing parenthesis is added after the last one.
            sbSQL.Append(") VALUES ( ")
            ' Text properties are escaped and then wrapped in double quotes. Calling ToString on a
            ' property that is Nothing throws NullReferenceException, so each string property must
            ' be set, even if only to an empty string.
            sbSQL.Append("""" & EscapeText(biz.Address1.ToString) & """")
            sbSQL.Append(", ")
            sbSQL.Append("""" & EscapeText(biz.Address2.ToString) & """")
            sbSQL.Append(", ")
            sbSQL.Append("""" & EscapeText(biz.Address3.ToString) & """")
            sbSQL.Append(", ")
            ' The Int32 IDs are not escaped because their text holds only digits and a possible
            ' minus sign. They are written between single quotes, so 3 appears as '3'.
            sbSQL.Append("'" & biz.CompanyID.ToString & "'")
            sbSQL.Append(", ")
            sbSQL.Append("'" & biz.CountryID.ToString & "'")
            sbSQL.Append(", ")
            sbSQL.Append("""" & EscapeText(biz.FaxNumber.ToString) & """")
            sbSQL.Append(", ")
            sbSQL.Append("""" & EscapeText(biz.Locality.ToString) & """")
            sbSQL.Append(", ")
            sbSQL.Append("""" & EscapeText(biz.Name.ToString) & """")
            sbSQL.Append(", ")
            sbSQL.Append("""" & EscapeText(biz.Phone1.ToString) & """")
            sbSQL.Append(", ")
            sbSQL.Append("""" & EscapeText(biz.Phone2.ToString) & """")
            sbSQL.Append(", ")
            sbSQL.Append("""" & EscapeText(biz.PostalCode.ToString) & """")
            sbSQL.Append(", ")
            sbSQL.Append("""" & EscapeText(biz.ShortName.ToString) & """")
            sbSQL.Append(", ")
            sbSQL.Append("""" & EscapeText(biz.Territory.ToString) & """")
            sbSQL.Append(")")

            'execute the insert and return the new ID
            Dim output As Int32
            ' AccessDb.Insert gets the finished statement and True, and its result is cast with
            ' CType to Int32. If the returned object does not convert to Int32, an
            ' InvalidCastException is raised after the row may already have been written.
            output = CType(AccessDb.Insert(sbSQL.ToString, True), Int32)

            Return output

        End Function

        ''' <summary>
        ''' Updates a Location record.
        ''' </summary>
        ''' <param name="biz">The business object to update.</param>
        Public Sub Update(ByVal biz As Common.Business.Location)

            ' Every column except the key is overwritten from biz, including empty strings.
            ' Callers that want to keep a stored value must load it into biz first, for example
            ' through GetByPrimaryKey.
            Dim sbSQL As New StringBuilder

            'build the update statement
            sbSQL.Append("UPDATE [Locations] ")
            sbSQL.Append(" SET ")
            ' The quoting rules match Insert: text goes through EscapeText inside double quotes,
            ' and each SET item ends with a comma except the last.
            sbSQL.Append(" [Address1]=""" & EscapeText(biz.Address1.ToString) & """, ")
            sbSQL.Append(" [Address2]=""" & EscapeText(biz.Address2.ToString) & """, ")
            sbSQL.Append(" [Address3]=""" & EscapeText(biz.Address3.ToString) & """, ")
            ' IDs are again written inside single quotes, with the same formatting as Insert.
            sbSQL.Append(" [CompanyID]='" & biz.CompanyID.ToString & "', ")
            sbSQL.Append(" [CountryID]='" & biz.CountryID.ToString & "', ")
            sbSQL.Append(" [FaxNumber]=""" & EscapeText(biz.FaxNumber.ToString) & """, ")
            sbSQL.Append(" [Locality]=""" & EscapeText(biz.Locality.ToString) & """, ")
            sbSQL.Append(" [Name]=""" & EscapeText(biz.Name.ToString) & """, ")
            sbSQL.Append(" [Phone1]=""" & EscapeText(biz.Phone1.ToString) & """, ")
            sbSQL.Append(" [Phone2]=""" & EscapeText(biz.Phone2.ToString) & """, ")
            sbSQL.Append(" [PostalCode]=""" & EscapeText(biz.PostalCode.ToString) & """, ")
            sbSQL.Append(" [ShortName]=""" & EscapeText(biz.ShortName.ToString) & """, ")
            sbSQL.Append(" [Territory]=""" & EscapeText(biz.Territory.ToString) & """ ")
            ' The target row is chosen only by biz.LocationID. With ID 7 the text ends in WHERE
            ' [LocationID]=7. If no row has that key, nothing is changed and no error comes from
            ' this method.
            sbSQL.Append(" WHERE [LocationID]=" & biz.LocationID.ToString)

            'execute the update
            AccessDb.Update(sbSQL.ToString)

        End Sub

        ''' <summary>
        ''' Deletes a single Location record.
        ''' </summary>
        ''' <param name="LocationID">Primary Key</param>
        Public Sub Delete(ByVal LocationID As Int32)

            ' The statement is built and run inside a Try. The Catch rethrows with a bare Throw,
            ' so the exception and its stack trace reach the caller unchanged.
            Try

                Dim sbSQL As New StringBuilder

                sbSQL.Append("DELETE * FROM [Locations] WHERE ")
                sbSQL.Append(" [LocationID]=" & LocationID.ToString)

                ' The DELETE runs through the same GetDataTable call that the reads use, and the
                ' returned value is ignored. A key with no matching row deletes nothing.
                AccessDb.GetDataTable(sbSQL.ToString)

            Catch ex As Exception
                ' A bare Throw keeps the original stack trace, unlike Throw ex, so the failing
                ' call inside AccessDb stays visible to the caller.
                Throw
            End Try

        End Sub

        ''' <summary>
        ''' Deletes one or more Locations record(s) using the supplied WHERE clause.
        ''' </summary>
        ''' <param name="WhereSQL">Contains the custom portion of the DELETE WHERE clause.</param>
        Public Sub DeleteWhere(ByVal WhereSQL As String)

            ' Deletes every row matching the caller's condition in one statement, so a broad
            ' condition removes many rows at once.
            Dim sbSQL As New StringBuilder

            sbSQL.Append("DELETE * FROM [Locations] WHERE ")
            ' The condition is used exactly as passed, as in GetLocationsWhere. It must be a
            ' complete, quoted condition without the WHERE keyword.
            sbSQL.Append(WhereSQL)

            ' As in Delete, the statement goes through GetDataTable and its result is discarded.
            AccessDb.GetDataTable(sbSQL.ToString)

        End Sub

        ''' <summary>
        ''' Reads the departments of one location. Only biz.LocationID is used, so a Location with
        ''' just its key set is enough, but a biz of Nothing throws NullReferenceException.
        ''' </summary>
        Public Function GetDepartments(ByVal biz As Common.Business.Location) As List(Of Common.Business.Department)

            Dim sbSQL As New StringBuilder

            'build the sql 
            sbSQL.Append("SELECT * FROM [Departments] ")
            sbSQL.Append(" WHERE ")
            ' The column is qualified with the table name, and the key is appended as Int32 text.
            ' A location with no departments yields an empty list.
            sbSQL.Append(" [Departments].[LocationID]=" & biz.LocationID.ToString)

            'call the data access component
            Dim dt As DataTable
            dt = AccessDb.GetDataTable(sbSQL.ToString)

            Dim row As DataRow

            'load the business objects
            Dim arr As New List(Of Common.Business.Department)

            For index As Int32 = 0 To dt.Rows.Count - 1
                row = dt.Rows(index)

                ' Values are first read into locals and then passed to the Department constructor,
                ' so no property setters on Department are needed here.
                Dim _DepartmentID As System.Int32 = CType(dbUtility.NullToZero(row.Item("DepartmentID")), Int32)
                Dim _Description As System.String = CType(dbUtility.NullToString(row.Item("Description")), String)
                Dim _LocationID As System.Int32 = CType(dbUtility.NullToZero(row.Item("LocationID")), Int32)
                Dim _Name As System.String = CType(dbUtility.NullToString(row.Item("Name")), String)
                Dim _ParentID As System.Int32 = CType(dbUtility.NullToZero(row.Item("ParentID")), Int32)

                ' The arguments are positional: the key first, then the other columns
                ' alphabetically. Their order must match the Department constructor's parameter
                ' order, because any String or Int32 pair placed the wrong way would still
                ' compile.
                arr.Add(New Common.Business.Department(_DepartmentID, _Description, _LocationID, _Name, _ParentID))

            Next

            Return arr

        End Function

        ''' <summary>
        ''' Reads every employee whose LocationID equals biz.LocationID, with the same
        ''' query-then-map steps as GetDepartments.
        ''' </summary>
        Public Function GetEmployees(ByVal biz As Common.Business.Location) As List(Of Common.Business.Employee)

            Dim sbSQL As New StringBuilder

            'build the sql 
            sbSQL.Append("SELECT * FROM [Employees] ")
            sbSQL.Append(" WHERE ")
            ' Only the key from biz is used. Other fields of biz, even if stale, do not affect
            ' which rows are returned.
            sbSQL.Append(" [Employees].[LocationID]=" & biz.LocationID.ToString)

            'call the data access component
            Dim dt As DataTable
            dt = AccessDb.GetDataTable(sbSQL.ToString)

            Dim row As DataRow

            'load the business objects
            Dim arr As New List(Of Common.Business.Employee)

            For index As Int32 = 0 To dt.Rows.Count - 1
                row = dt.Rows(index)

                Dim _EmployeeID As System.Int32 = CType(dbUtility.NullToZero(row.Item("EmployeeID")), Int32)
                Dim _Address1 As System.String = CType(dbUtility.NullToString(row.Item("Address1")), String)
                Dim _Address2 As System.String = CType(dbUtility.NullToString(row.Item("Address2")), String)
                Dim _Address3 As System.String = CType(dbUtility.NullToString(row.Item("Address3")), String)
                ' Date columns use dbUtility.NullToDate followed by CType to DateTime. The result
                ' must therefore convert to a DateTime, or CType throws InvalidCastException.
                Dim _BirthDate As System.DateTime = CType(dbUtility.NullToDate(row.Item("BirthDate")), DateTime)
                Dim _BonusPercent As System.Int32 = CType(dbUtility.NullToZero(row.Item("BonusPercent")), Int32)
                Dim _CellPhone As System.String = CType(dbUtility.NullToString(row.Item("CellPhone")), String)
                Dim _CityID As System.Int32 = CType(dbUtility.NullToZero(row.Item("CityID")), Int32)
                Dim _CodeID As System.Int32 = CType(dbUtility.NullToZero(row.Item("CodeID")), Int32)
                Dim _Comments As System.String = CType(dbUtility.NullToString(row.Item("Comments")), String)
                Dim _DateStamp As System.DateTime = CType(dbUtility.NullToDate(row.Item("DateStamp")), DateTime)
                Dim _Degrees As System.String = CType(dbUtility.NullToString(row.Item("Degrees")), String)
                Dim _DepartmentID As System.Int32 = CType(dbUtility.NullToZero(row.Item("DepartmentID")), Int32)
                Dim _DistrictID As System.Int32 = CType(dbUtility.NullToZero(row.Item("DistrictID")), Int32)
                Dim _Email1 As System.String = CType(dbUtility.NullToString(row.Item("Email1")), String)
                Dim _Email2 As System.String = CType(dbUtility.NullToString(row.Item("Email2")), String)
                Dim _Exemptions As System.Int32 = CType(dbUtility.NullToZero(row.Item("Exemptions")), Int32)
                Dim _FaxPhone As System.String = CType(dbUtility.NullToString(row.Item("FaxPhone")), String)
                Dim _FirstName As System.String = CType(dbUtility.NullToString(row.Item("FirstName")), String)
                Dim _GenderTypeID As System.Int32 = CType(dbUtility.NullToZero(row.Item("GenderTypeID")), Int32)
                Dim _HireDate As System.DateTime = CType(dbUtility.NullToDate(row.Item("HireDate")), DateTime)
                Dim _HomePhone As System.String = CType(dbUtility.NullToString(row.Item("HomePhone")), String)
                ' The flag columns go through NullToBool and CType to Boolean, so whatever that
                ' helper returns must convert to Boolean.
                Dim _IsHourly As System.Boolean = CType(dbUtility.NullToBool(row.Item("IsHourly")), Boolean)
                Dim _IsRehirable As System.Boolean = CType(dbUtility.NullToBool(row.Item("IsRehirable")), Boolean)
                Dim _LaborerID As System.Int32 = CType(dbUtility.NullToZero(row.Item("LaborerID")), Int32)
                Dim _Languages As System.String = CType(dbUtility.NullToString(row.Item("Languages")), String)
                Dim _LastName As System.String = CType(dbUtility.NullToString(row.Item("LastName")), String)
                Dim _LocationID As System.Int32 = CType(dbUtility.NullToZero(row.Item("LocationID")), Int32)
                Dim _MiddleName As System.String = CType(dbUtility.NullToString(row.Item("MiddleName")), String)
                Dim _MobilityTypeID As System.Int32 = CType(dbUtility.NullToZero(row.Item("MobilityTypeID")), Int32)
                Dim _Name As System.String = CType(dbUtility.NullToString(row.Item("Name")), String)
                Dim _Number As System.String = CType(dbUtility.NullToString(row.Item("Number")), String)
                Dim _OfficePhone As System.String = CType(dbUtility.NullToString(row.Item("OfficePhone")), String)
                Dim _PlanID As System.Int32 = CType(dbUtility.NullToZero(row.Item("PlanID")), Int32)
                Dim _PositionDate As System.DateTime = CType(dbUtility.NullToDate(row.Item("PositionDate")), DateTime)
                Dim _PositionID As System.Int32 = CType(dbUtility.NullToZero(row.Item("PositionID")), Int32)
                Dim _ReferenceID As System.Int32 = CType(dbUtility.NullToZero(row.Item("ReferenceID")), Int32)
                Dim _ReviewDate As System.DateTime = CType(dbUtility.NullToDate(row.Item("ReviewDate")), DateTime)
                ' Salary uses the same NullToZero helper as the integer IDs but is converted to
                ' Double, so fractional amounts keep their decimals.
                Dim _Salary As System.Double = CType(dbUtility.NullToZero(row.Item("Salary")), Double)
                Dim _SeparationDate As System.DateTime = CType(dbUtility.NullToDate(row.Item("SeparationDate")), DateTime)
                Dim _StatusID As System.Int32 = CType(dbUtility.NullToZero(row.Item("StatusID")), Int32)
                Dim _SupervisorEmployeeID As System.Int32 = CType(dbUtility.NullToZero(row.Item("SupervisorEmployeeID")), Int32)
                Dim _TaxNumber As System.String = CType(dbUtility.NullToString(row.Item("TaxNumber")), String)
                Dim _VeteranTypeID As System.Int32 = CType(dbUtility.NullToZero(row.Item("VeteranTypeID")), Int32)
                Dim _W4StatusID As System.Int32 = CType(dbUtility.NullToZero(row.Item("W4StatusID")), Int32)
                Dim _ZipCode As System.String = CType(dbUtility.NullToString(row.Item("ZipCode")), String)

                ' The constructor call is positional: EmployeeID first, then the columns in
                ' alphabetical order as read above. A column added to the table must be read into
                ' a local and inserted at the matching parameter position.
                arr.Add(New Common.Business.Employee(_EmployeeID, _Address1, _Address2, _Address3, _BirthDate, _BonusPercent, _CellPhone, _CityID, _CodeID, _Comments, _DateStamp, _Degrees, _DepartmentID, _DistrictID, _Email1, _Email2, _Exemptions, _FaxPhone, _FirstName, _GenderTypeID, _HireDate, _HomePhone, _IsHourly, _IsRehirable, _LaborerID, _Languages, _LastName, _LocationID, _MiddleName, _MobilityTypeID, _Name, _Number, _OfficePhone, _PlanID, _PositionDate, _PositionID, _ReferenceID, _ReviewDate, _Salary, _SeparationDate, _StatusID, _SupervisorEmployeeID, _TaxNumber, _VeteranTypeID, _W4StatusID, _ZipCode))

            Next

            Return arr

        End Function

        ''' <summary>
        ''' Reads the succession rows of one location by biz.LocationID, using the same pattern as
        ''' GetDepartments and GetEmployees.
        ''' </summary>
        Public Function GetSuccessions(ByVal biz As Common.Business.Location) As List(Of Common.Business.Succession)

            Dim sbSQL As New StringBuilder

            'build the sql 
            sbSQL.Append("SELECT * FROM [Successions] ")
            sbSQL.Append(" WHERE ")
            ' An empty result gives an empty list. Rows are not filtered by any other column.
            sbSQL.Append(" [Successions].[LocationID]=" & biz.LocationID.ToString)

            'call the data access component
            Dim dt As DataTable
            dt = AccessDb.GetDataTable(sbSQL.ToString)

            Dim row As DataRow

            'load the business objects
            Dim arr As New List(Of Common.Business.Succession)

            For index As Int32 = 0 To dt.Rows.Count - 1
                row = dt.Rows(index)

                ' Values are read into locals in alphabetical order after the key, which is the
                ' order the Succession constructor call below uses.
                Dim _SuccessionID As System.Int32 = CType(dbUtility.NullToZero(row.Item("SuccessionID")), Int32)
                Dim _DateStamp As System.DateTime = CType(dbUtility.NullToDate(row.Item("DateStamp")), DateTime)
                Dim _DepartmentID As System.Int32 = CType(dbUtility.NullToZero(row.Item("DepartmentID")), Int32)
                Dim _EligibilityDate As System.DateTime = CType(dbUtility.NullToDate(row.Item("EligibilityDate")), DateTime)
                Dim _EmployeeID As System.Int32 = CType(dbUtility.NullToZero(row.Item("EmployeeID")), Int32)
                Dim _LocationID As System.Int32 = CType(dbUtility.NullToZero(row.Item("LocationID")), Int32)
                Dim _PositionID As System.Int32 = CType(dbUtility.NullToZero(row.Item("PositionID")), Int32)
                Dim _Probability As System.Int32 = CType(dbUtility.NullToZero(row.Item("Probability")), Int32)
                Dim _Risk As System.Int32 = CType(dbUtility.NullToZero(row.Item("Risk")), Int32)

                ' The positional constructor arguments must stay in step with the Succession
                ' constructor, as with the other child lists.
                arr.Add(New Common.Business.Succession(_SuccessionID, _DateStamp, _DepartmentID, _EligibilityDate, _EmployeeID, _LocationID, _PositionID, _Probability, _Risk))

            Next

            Return arr

        End Function

        ''' <summary>
        ''' Gets number of records in the table counting all rows.
        ''' </summary>
        ''' <returns>Integer</returns>
        Public Function Count() As Integer

            ' The count is found by reading all location rows and measuring the returned table,
            ' not by a SQL aggregate.
            Dim sbSQL As New StringBuilder

            sbSQL.Append("SELECT * FROM [Locations]")

            Dim dt As DataTable
            dt = AccessDb.GetDataTable(sbSQL.ToString)

            ' An empty table gives 0. The value reflects only the rows present at the moment of
            ' this query, so a later insert or delete can change it before the caller uses it.
            Return dt.Rows.Count

        End Function

    End Class

End Namespace
