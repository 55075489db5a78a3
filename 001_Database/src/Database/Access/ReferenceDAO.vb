Imports System
Imports System.Text
Imports System.Data
Imports System.Collections.Generic
Imports Database.AccessDb
Imports dbUtility = Database.dbUtility

Namespace Database.Access
    ''' <summary>
    ''' Maps rows of the References table to Common.Business.Reference objects and back, and reads
    ''' the Applicants and Employees rows that point to a reference. Each data method builds its SQL
    ''' text in a StringBuilder and hands it to AccessDb, and the class has no fields, so calls
    ''' share no state.
    ''' </summary>
    Public Class ReferenceDAO
        Sub New()
            Me.InitializeClass()
        End Sub

        Private Sub InitializeClass()
        End Sub

        ''' <summary>
        ''' Looks up one reference by its key and returns Nothing when no row matches, so callers
        ''' must check for Nothing before using the result.
        ''' </summary>
        Public Function GetByPrimaryKey(ByVal ReferenceID As Integer) As Common.Business.Reference
            Dim sb As New StringBuilder()
            ' SELECT * fetches every column, but only ReferenceID, Name and Notes are read below,
            ' by column name, so any other columns in the table are loaded and then ignored.
            sb.Append("SELECT * FROM [References] WHERE ")
            ' The integer is appended as plain digits, e.g. 42 gives "WHERE  [ReferenceID]=42"; no
            ' quoting is needed because Integer.ToString yields only digits and an optional minus
            ' sign.
            sb.Append(" [ReferenceID]=" & ReferenceID.ToString)
            Dim dt As DataTable = AccessDb.GetDataTable(sb.ToString())
            Dim dr As DataRow = Nothing
            ' Only the first row is mapped; any further rows the query might return are ignored.
            If dt.Rows.Count = 0 Then Return Nothing
            dr = dt.Rows(0)
            Dim biz As New Common.Business.Reference
            ' The same three-column mapping appears in GetReferencesWhere, GetReferenceTableWhere
            ' and GetAllReferences, so a new column has to be added in all four places.
            biz.ReferenceID = dbUtility.NullToZero(dr("ReferenceID"))
            biz.Name = dbUtility.NullToString(dr("Name"))
            biz.Notes = dbUtility.NullToString(dr("Notes"))
            Return biz

        End Function

        ''' <summary>
        ''' WhereSQL is appended verbatim after "WHERE ", so the caller supplies a complete Access
        ''' SQL condition without the WHERE keyword, e.g. "[ReferenceID] &gt; 10". An empty string
        ''' leaves the statement ending in WHERE, which the database rejects as a syntax error.
        ''' </summary>
        Public Function GetReferencesWhere(ByVal WhereSQL As String) As List(Of Common.Business.Reference)
            Dim sb As New StringBuilder()
            sb.Append("SELECT * FROM [References] WHERE ")
            sb.Append(WhereSQL)

            Dim dt As DataTable = AccessDb.GetDataTable(sb.ToString())
            Dim dr As DataRow = Nothing

            Dim list As New List(Of Common.Business.Reference)
            ' The list keeps the row order returned by the query. With no matching rows the loop
            ' body never runs, and an empty list is returned rather than Nothing.
            For idx As Integer = 0 To dt.Rows.Count - 1
                dr = dt.Rows(idx)
                Dim biz As New Common.Business.Reference
                biz.ReferenceID = dbUtility.NullToZero(dr("ReferenceID"))
                biz.Name = dbUtility.NullToString(dr("Name"))
                biz.Notes = dbUtility.NullToString(dr("Notes"))
                list.Add(biz)
            Next
            Return list

        End Function

        ''' <summary>
        ''' Runs the same query as GetReferencesWhere, but fills a Schema.ReferenceTable instead of
        ''' a list. WhereSQL follows the same rules.
        ''' </summary>
        Public Function GetReferenceTableWhere(ByVal WhereSQL As String) As Schema.ReferenceTable
            Dim sb As New StringBuilder()
            sb.Append("SELECT * FROM [References] WHERE ")
            sb.Append(WhereSQL)

            Dim table As DataTable = AccessDb.GetDataTable(sb.ToString())
            Dim dr As DataRow = Nothing

            Dim tb As New Schema.ReferenceTable
            Dim row As Schema.ReferenceRow = Nothing
            For idx As Integer = 0 To table.Rows.Count - 1
                dr = table.Rows(idx)
                ' Each row is created from tb, filled, and then added with AddReferenceRow. The
                ' row only appears in tb after that add call, so the three steps must keep this
                ' order.
                row = tb.NewReferenceRow
                row.ReferenceID = dbUtility.NullToZero(dr("ReferenceID"))
                row.Name = dbUtility.NullToString(dr("Name"))
                row.Notes = dbUtility.NullToString(dr("Notes"))
                tb.AddReferenceRow(row)
            Next
            Return tb

        End Function

        ''' <summary>
        ''' Reads every row of References with no filter. An empty table yields an empty list.
        ''' </summary>
        Public Function GetAllReferences() As List(Of Common.Business.Reference)
            Dim sb As New StringBuilder()
            sb.Append("SELECT * FROM [References]")

            Dim dt As DataTable = AccessDb.GetDataTable(sb.ToString())
            Dim dr As DataRow = Nothing

            Dim list As New List(Of Common.Business.Reference)
            For idx As Integer = 0 To dt.Rows.Count - 1
                dr = dt.Rows(idx)
                Dim biz As New Common.Business.Reference
                biz.ReferenceID = dbUtility.NullToZero(dr("ReferenceID"))
                biz.Name = dbUtility.NullToString(dr("Name"))
                biz.Notes = dbUtility.NullToString(dr("Notes"))
                list.Add(biz)
            Next
            Return list

        End Function

        ''' <summary>
        ''' ReferenceID is left out of the column list, so the database assigns it. The Integer that
        ''' AccessDb.Insert returns is passed straight back to the caller.
        ''' </summary>
        Public Function Insert(ByVal biz As Common.Business.Reference) As Integer
            Dim sb As New StringBuilder()

            sb.Append("INSERT INTO [References] ( ")

            sb.Append("[Name], ")
            sb.Append("[Notes] ")

            sb.Append(") VALUES ( ")

            ' Values go in as double-quoted Access string literals with each embedded quote
            ' doubled, e.g. a Name of Ann "Bee" Lee becomes "Ann ""Bee"" Lee". Name and Notes must
            ' not be Nothing, because calling ToString on Nothing throws a NullReferenceException.
            sb.Append("""" & biz.Name.ToString.Replace("""", """""") & """")
            sb.Append(", ")
            sb.Append("""" & biz.Notes.ToString.Replace("""", """""") & """")

            sb.Append(")")

            Return AccessDb.Insert(sb.ToString, True)

        End Function 'Insert

        ''' <summary>
        ''' Overwrites Name and Notes of the row whose key equals biz.ReferenceID. The key itself is
        ''' never changed, and if no row has that key, no row is updated.
        ''' </summary>
        Public Sub Update(ByVal biz As Common.Business.Reference)
            Dim sb As New StringBuilder()

            sb.Append("UPDATE [References] ")
            sb.Append(" SET ")
            ' Uses the same quote doubling and the same non-Nothing requirement as Insert, so the
            ' two methods must stay in step if the escaping changes.
            sb.Append(" [Name]=""" & biz.Name.ToString.Replace("""", """""") & """, ")
            sb.Append(" [Notes]=""" & biz.Notes.ToString.Replace("""", """""") & """ ")

            ' This clause limits the update to a single reference; without it, every row in
            ' References would receive the same Name and Notes.
            sb.Append(" WHERE [ReferenceID]=" & biz.ReferenceID.ToString)

            AccessDb.Update(sb.ToString)

        End Sub

        ''' <summary>
        ''' Removes the reference with the given key using the Access "DELETE * FROM" form. A key
        ''' that matches no row deletes nothing.
        ''' </summary>
        Public Sub Delete(ByVal ReferenceID As Integer)
            Try
                Dim sb As New StringBuilder()
                sb.Append("DELETE * FROM [References] WHERE ")
                sb.Append(" [ReferenceID]=" & ReferenceID.ToString)
                ' The statement is run through GetDataTable and its returned table is not used, so
                ' completion without an exception is the only sign that the delete ran.
                AccessDb.GetDataTable(sb.ToString)
            Catch ex As Exception
                ' A bare Throw rethrows the caught exception with its original stack trace, so the
                ' caller sees the same failure it would see without the Try block.
                Throw
            End Try

        End Sub

        ''' <summary>
        ''' WhereSQL follows the same rules as in GetReferencesWhere, and the condition alone
        ''' decides how many rows are removed; a condition that is always true, such as "1=1",
        ''' empties the table.
        ''' </summary>
        Public Sub DeleteWhere(ByVal WhereSQL As String)
            Dim sb As New StringBuilder()
            sb.Append("DELETE * FROM [References] WHERE ")
            sb.Append(WhereSQL)
            AccessDb.GetDataTable(sb.ToString)
        End Sub

        ''' <summary>
        ''' Returns the applicants whose own ReferenceID column equals biz.ReferenceID. Only that
        ''' property of biz is read, so a Reference holding just its key is enough, and biz itself
        ''' must not be Nothing.
        ''' </summary>
        Public Function GetApplicants(ByVal biz As Common.Business.Reference) As List(Of Common.Business.Applicant)
            Dim sb As New StringBuilder()
            sb.Append("SELECT * FROM [Applicants] ")
            sb.Append(" WHERE ")
            sb.Append(" [Applicants].[ReferenceID]=" & biz.ReferenceID.ToString)
            Dim dt As DataTable = AccessDb.GetDataTable(sb.ToString())
            Dim list As New List(Of Common.Business.Applicant)

            ' Each column is first read into a local through the dbUtility helper matching its
            ' declared type, and the locals are then passed positionally to the Applicant
            ' constructor.
            For idx As Integer = 0 To dt.Rows.Count - 1
                Dim dr As DataRow = dt.Rows(idx)

                Dim ApplicantID As Integer = dbUtility.NullToZero(dr("ApplicantID"))
                Dim Address1 As String = dbUtility.NullToString(dr("Address1"))
                Dim Address2 As String = dbUtility.NullToString(dr("Address2"))
                Dim Address3 As String = dbUtility.NullToString(dr("Address3"))
                Dim ApplicationDate As DateTime = dbUtility.NullToDate(dr("ApplicationDate"))
                Dim BirthDate As DateTime = dbUtility.NullToDate(dr("BirthDate"))
                Dim CellPhone As String = dbUtility.NullToString(dr("CellPhone"))
                Dim City As String = dbUtility.NullToString(dr("City"))
                Dim CodeID As Integer = dbUtility.NullToZero(dr("CodeID"))
                Dim Comments As String = dbUtility.NullToString(dr("Comments"))
                Dim DateHired As DateTime = dbUtility.NullToDate(dr("DateHired"))
                Dim DateStamp As DateTime = dbUtility.NullToDate(dr("DateStamp"))
                Dim Degrees As String = dbUtility.NullToString(dr("Degrees"))
                Dim DistrictID As Integer = dbUtility.NullToZero(dr("DistrictID"))
                Dim Email As String = dbUtility.NullToString(dr("Email"))
                Dim Exemptions As Integer = dbUtility.NullToZero(dr("Exemptions"))
                Dim FaxPhone As String = dbUtility.NullToString(dr("FaxPhone"))
                Dim FirstName As String = dbUtility.NullToString(dr("FirstName"))
                Dim GenderTypeID As Integer = dbUtility.NullToZero(dr("GenderTypeID"))
                Dim HomePhone As String = dbUtility.NullToString(dr("HomePhone"))
                Dim IsMobile As Boolean = dbUtility.NullToBool(dr("IsMobile"))
                Dim Languages As String = dbUtility.NullToString(dr("Languages"))
                Dim LastName As String = dbUtility.NullToString(dr("LastName"))
                Dim MiddleName As String = dbUtility.NullToString(dr("MiddleName"))
                Dim _Name As String = dbUtility.NullToString(dr("Name"))
                Dim OfficePhone As String = dbUtility.NullToString(dr("OfficePhone"))
                Dim ReferenceID As Integer = dbUtility.NullToZero(dr("ReferenceID"))
                Dim TaxNumber As String = dbUtility.NullToString(dr("TaxNumber"))
                Dim VeteranTypeID As Integer = dbUtility.NullToZero(dr("VeteranTypeID"))
                Dim Wages As Double = dbUtility.NullToZero(dr("Wages"))
                Dim Zip As String = dbUtility.NullToString(dr("Zip"))
                ' The arguments are positional and must match the constructor's parameter order
                ' exactly. Swapping two values of the same type, such as Address1 and Address2 or
                ' two of the dates, still compiles but puts data in the wrong fields.
                Dim Applicant As New Common.Business.Applicant(ApplicantID, Address1, Address2, Address3, ApplicationDate, BirthDate, CellPhone, City, CodeID, Comments, DateHired, DateStamp, Degrees, DistrictID, Email, Exemptions, FaxPhone, FirstName, GenderTypeID, HomePhone, IsMobile, Languages, LastName, MiddleName, _Name, OfficePhone, ReferenceID, TaxNumber, VeteranTypeID, Wages, Zip)
                list.Add(Applicant)
            Next
            Return list
        End Function

        ''' <summary>
        ''' Works like GetApplicants, but against Employees, whose columns differ, e.g. ZipCode and
        ''' Email1/Email2 where Applicants has Zip and Email. A column name copied from the other
        ''' method would fail when that row is read.
        ''' </summary>
        Public Function GetEmployees(ByVal biz As Common.Business.Reference) As List(Of Common.Business.Employee)
            Dim sb As New StringBuilder()
            sb.Append("SELECT * FROM [Employees] ")
            sb.Append(" WHERE ")
            sb.Append(" [Employees].[ReferenceID]=" & biz.ReferenceID.ToString)
            Dim dt As DataTable = AccessDb.GetDataTable(sb.ToString())
            Dim list As New List(Of Common.Business.Employee)

            For idx As Integer = 0 To dt.Rows.Count - 1
                Dim dr As DataRow = dt.Rows(idx)

                Dim EmployeeID As Integer = dbUtility.NullToZero(dr("EmployeeID"))
                Dim Address1 As String = dbUtility.NullToString(dr("Address1"))
                Dim Address2 As String = dbUtility.NullToString(dr("Address2"))
                Dim Address3 As String = dbUtility.NullToString(dr("Address3"))
                Dim BirthDate As DateTime = dbUtility.NullToDate(dr("BirthDate"))
                Dim BonusPercent As Integer = dbUtility.NullToZero(dr("BonusPercent"))
                Dim CellPhone As String = dbUtility.NullToString(dr("CellPhone"))
                Dim CityID As Integer = dbUtility.NullToZero(dr("CityID"))
                Dim CodeID As Integer = dbUtility.NullToZero(dr("CodeID"))
                Dim Comments As String = dbUtility.NullToString(dr("Comments"))
                Dim DateStamp As DateTime = dbUtility.NullToDate(dr("DateStamp"))
                Dim Degrees As String = dbUtility.NullToString(dr("Degrees"))
                Dim DepartmentID As Integer = dbUtility.NullToZero(dr("DepartmentID"))
                Dim DistrictID As Integer = dbUtility.NullToZero(dr("DistrictID"))
                Dim Email1 As String = dbUtility.NullToString(dr("Email1"))
                Dim Email2 As String = dbUtility.NullToString(dr("Email2"))
                Dim Exemptions As Integer = dbUtility.NullToZero(dr("Exemptions"))
                Dim FaxPhone As String = dbUtility.NullToString(dr("FaxPhone"))
                Dim FirstName As String = dbUtility.NullToString(dr("FirstName"))
                Dim GenderTypeID As Integer = dbUtility.NullToZero(dr("GenderTypeID"))
                Dim HireDate As DateTime = dbUtility.NullToDate(dr("HireDate"))
                Dim HomePhone As String = dbUtility.NullToString(dr("HomePhone"))
                Dim IsHourly As Boolean = dbUtility.NullToBool(dr("IsHourly"))
                Dim IsRehirable As Boolean = dbUtility.NullToBool(dr("IsRehirable"))
                Dim LaborerID As Integer = dbUtility.NullToZero(dr("LaborerID"))
                Dim Languages As String = dbUtility.NullToString(dr("Languages"))
                Dim LastName As String = dbUtility.NullToString(dr("LastName"))
                Dim LocationID As Integer = dbUtility.NullToZero(dr("LocationID"))
                Dim MiddleName As String = dbUtility.NullToString(dr("MiddleName"))
                Dim MobilityTypeID As Integer = dbUtility.NullToZero(dr("MobilityTypeID"))
                Dim _Name As String = dbUtility.NullToString(dr("Name"))
                Dim Number As String = dbUtility.NullToString(dr("Number"))
                Dim OfficePhone As String = dbUtility.NullToString(dr("OfficePhone"))
                Dim PlanID As Integer = dbUtility.NullToZero(dr("PlanID"))
                Dim PositionDate As DateTime = dbUtility.NullToDate(dr("PositionDate"))
                Dim PositionID As Integer = dbUtility.NullToZero(dr("PositionID"))
                Dim ReferenceID As Integer = dbUtility.NullToZero(dr("ReferenceID"))
                Dim ReviewDate As DateTime = dbUtility.NullToDate(dr("ReviewDate"))
                Dim Salary As Double = dbUtility.NullToZero(dr("Salary"))
                Dim SeparationDate As DateTime = dbUtility.NullToDate(dr("SeparationDate"))
                Dim StatusID As Integer = dbUtility.NullToZero(dr("StatusID"))
                Dim SupervisorEmployeeID As Integer = dbUtility.NullToZero(dr("SupervisorEmployeeID"))
                Dim TaxNumber As String = dbUtility.NullToString(dr("TaxNumber"))
                Dim VeteranTypeID As Integer = dbUtility.NullToZero(dr("VeteranTypeID"))
                Dim W4StatusID As Integer = dbUtility.NullToZero(dr("W4StatusID"))
                Dim ZipCode As String = dbUtility.NullToString(dr("ZipCode"))
                ' The positional rule from the Applicant constructor applies here across all 46
                ' arguments. A column added to Employees needs a local above and an argument at
                ' the matching position.
                Dim Employee As New Common.Business.Employee(EmployeeID, Address1, Address2, Address3, BirthDate, BonusPercent, CellPhone, CityID, CodeID, Comments, DateStamp, Degrees, DepartmentID, DistrictID, Email1, Email2, Exemptions, FaxPhone, FirstName, GenderTypeID, HireDate, HomePhone, IsHourly, IsRehirable, LaborerID, Languages, LastName, LocationID, MiddleName, MobilityTypeID, _Name, Number, OfficePhone, PlanID, PositionDate, PositionID, ReferenceID, ReviewDate, Salary, SeparationDate, StatusID, SupervisorEmployeeID, TaxNumber, VeteranTypeID, W4StatusID, ZipCode)
                list.Add(Employee)
            Next
            Return list
        End Function

        ''' <summary>
        ''' Counts by loading every row of References into a DataTable and reading Rows.Count, so
        ''' the time and memory used grow with the table size. An empty table gives 0.
        ''' </summary>
        Public Function Count() As Integer
            Dim sb As New StringBuilder()

            sb.Append("SELECT * FROM [References]")
            Dim dt As DataTable = AccessDb.GetDataTable(sb.ToString)
            Return dt.Rows.Count

        End Function

    End Class
End Namespace
