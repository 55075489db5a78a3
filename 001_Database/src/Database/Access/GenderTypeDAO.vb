Imports System
Imports System.Collections.Generic
Imports System.Data
Imports System.Data.OleDb
Imports System.Text
Imports System.Windows.Forms

Namespace Database.Access
    ''' <summary>
    ''' Data access for the [GenderTypes] table. Each method builds a SQL string in a StringBuilder
    ''' and passes it to AccessDb, then copies any returned DataTable rows into GenderType objects,
    ''' a Schema.GenderTypeTable, or related Applicant and Employee objects. The class declares no
    ''' fields, so one instance can serve any sequence of calls in any order.
    ''' </summary>
    Public Class GenderTypeDAO

#Region "Constructors"

        ''' <summary>
        ''' The constructor only calls InitializeClass, whose body is empty, so a new instance needs
        ''' no further setup before its methods are used.
        ''' </summary>
        Public Sub New()
            InitializeClass()
        End Sub

        Private Sub InitializeClass()

        End Sub
#End Region


        '---------------------------------------------------------------------
        '
        ' GetByPrimaryKey
        '
        '---------------------------------------------------------------------
        Public Function GetByPrimaryKey(ByVal GenderTypeID As Int32) As Common.Business.GenderType

            Dim t As DataTable

            ' For GenderTypeID 7 the text becomes SELECT * FROM [GenderTypes] WHERE
            ' [GenderTypeID]=7. The ID is an Int32, so ToString gives only digits with a possible
            ' leading sign, and no quoting is needed.
            Dim sb As New StringBuilder
            sb.Append("SELECT * FROM [GenderTypes] WHERE ")
            sb.Append(" [GenderTypeID]=" + GenderTypeID.ToString)

            t = AccessDb.GetDataTable(sb.ToString())


            Dim dr As DataRow = Nothing

            ' When no row matches, the method returns Nothing rather than throwing, so callers
            ' must check the result before using it.
            If t.Rows.Count = 0 Then
                Return Nothing
            End If

            ' Only the first row is read. The filter is on the key column, so at most one row is
            ' expected.
            dr = t.Rows(0)

            Dim c As New Common.Business.GenderType

            ' Column names must match the table's columns exactly, because the DataRow string
            ' indexer throws ArgumentException for an unknown column. Each value passes through a
            ' dbUtility helper before it is assigned.
            c.GenderTypeID = dbUtility.NullToZero(dr("GenderTypeID"))
            c.Name = dbUtility.NullToString(dr("Name"))

            ' Assigning to the function name sets the return value. Execution then runs on to End
            ' Function.
            GetByPrimaryKey = c

        End Function

        ' <summary>
        ' Fills in a GenderType business object based on a given where clause.
        ' </summary>
        Public Function GetGenderTypesWhere(ByVal WhereSQL As String) As List(Of Common.Business.GenderType)

            Dim t As DataTable

            ' WhereSQL is appended as given after WHERE, so the caller supplies a complete
            ' condition with its own quoting, such as [Name]="Male". An empty string leaves the
            ' statement ending in WHERE.
            Dim sb As New StringBuilder
            sb.Append("SELECT * FROM [GenderTypes] WHERE ")
            sb.Append(WhereSQL)

            t = AccessDb.GetDataTable(sb.ToString())

            Dim dr As DataRow = Nothing
            Dim i As Integer

            ' The list is created before the loop, so a query that matches no rows returns an
            ' empty list and never Nothing.
            GetGenderTypesWhere = New List(Of Common.Business.GenderType)

            For i = 0 To t.Rows.Count - 1

                dr = t.Rows(i)

                ' A new GenderType is created for each row, so every list entry is a separate
                ' object filled from its own row.
                Dim c As New Common.Business.GenderType

                c.GenderTypeID = dbUtility.NullToZero(dr("GenderTypeID"))
                c.Name = dbUtility.NullToString(dr("Name"))

                GetGenderTypesWhere.Add(c)

            Next

        End Function

        ' <summary>
        ' Fills in a GenderTypeTable based on a given where clause.
        ' </summary>
        Public Function GetGenderTypeTableWhere(ByVal WhereSQL As String) As Schema.GenderTypeTable

            Dim t As DataTable

            ' The filter works the same way as in GetGenderTypesWhere, but the rows go into a
            ' typed schema table instead of a list of business objects.
            Dim sb As New StringBuilder
            sb.Append("SELECT * FROM [GenderTypes] WHERE ")
            sb.Append(WhereSQL)

            t = AccessDb.GetDataTable(sb.ToString())

            Dim dr As DataRow = Nothing
            Dim ct As New Schema.GenderTypeTable()

            Dim myRow As Schema.GenderTypeRow = Nothing
            Dim i As Integer

            For i = 0 To t.Rows.Count - 1

                dr = t.Rows(i)

                ' NewGenderTypeRow only creates a row with the table's schema. The row becomes
                ' part of the table only after AddGenderTypeRow below.
                myRow = ct.NewGenderTypeRow()

                myRow.GenderTypeID = dbUtility.NullToZero(dr("GenderTypeID"))
                myRow.Name = dbUtility.NullToString(dr("Name"))

                ct.AddGenderTypeRow(myRow)

            Next

            ' A query that matches nothing returns an empty GenderTypeTable, not Nothing.
            GetGenderTypeTableWhere = ct

        End Function


        ''' <summary>
        ''' This uses the same row mapping as GetGenderTypesWhere, with no filter. The statement has
        ''' no ORDER BY, so the list follows whatever order the database returns.
        ''' </summary>
        Public Function GetAllGenderTypes() As List(Of Common.Business.GenderType)

            Dim t As DataTable

            Dim sb As New StringBuilder
            sb.Append("SELECT * FROM [GenderTypes]")

            t = AccessDb.GetDataTable(sb.ToString())

            Dim dr As DataRow = Nothing
            Dim i As Integer

            GetAllGenderTypes = New List(Of Common.Business.GenderType)

            For i = 0 To t.Rows.Count - 1

                dr = t.Rows(i)

                Dim c As New Common.Business.GenderType

                c.GenderTypeID = dbUtility.NullToZero(dr("GenderTypeID"))
                c.Name = dbUtility.NullToString(dr("Name"))

                GetAllGenderTypes.Add(c)

            Next

        End Function

        '<summary>Inserts a record into the database and returns the result of the insert.
        '</summary>
        Public Function Insert(ByVal biz As Common.Business.GenderType) As Int32

            Dim sb As New StringBuilder

            ' Only [Name] is listed among the columns. GenderTypeID is never supplied, so its
            ' value comes from the database side.
            sb.Append("INSERT INTO [GenderTypes] ( ")
            sb.Append("[Name] ")
            sb.Append(") VALUES ( ")
            ' The name is wrapped in double quotes, and each embedded double quote is doubled. For
            ' example, He said "no" becomes "He said ""no""". If biz.Name is Nothing, calling
            ' ToString on it throws NullReferenceException.
            sb.Append("""" + biz.Name.ToString.Replace("""", """""") + """")
            sb.Append(")")

            ' The True flag and the Int32 result belong to AccessDb.Insert. This method returns
            ' that call's result unchanged.
            Insert = AccessDb.Insert(sb.ToString, True)

        End Function

        '<summary>Updates a record in the database.
        '</summary>
        Public Sub Update(ByVal biz As Common.Business.GenderType)

            Dim sb As New StringBuilder

            sb.Append("UPDATE [GenderTypes] ")
            sb.Append(" SET ")
            ' Name uses the same quote doubling as Insert, so both methods write an identical name
            ' as identical SQL text.
            sb.Append(" [Name]=""" + biz.Name.ToString.Replace("""", """""") + """ ")
            ' The row to change is chosen only by the object's GenderTypeID. If that ID matches no
            ' row, the statement changes nothing.
            sb.Append(" WHERE [GenderTypeID]=" + biz.GenderTypeID.ToString)

            AccessDb.Update(sb.ToString)

        End Sub


        Public Sub Delete(ByVal GenderTypeID As Int32)

            ' The Catch rethrows with a bare Throw, which keeps the original exception and its
            ' stack trace. Callers therefore see exactly what the delete raised.
            Try

                Dim sb As New StringBuilder
                ' DELETE * FROM is the Access SQL form of the statement. It removes at most the
                ' one row with the given key.
                sb.Append("DELETE * FROM [GenderTypes] WHERE ")
                sb.Append(" [GenderTypeID]=" + GenderTypeID.ToString)

                ' The delete is sent through AccessDb.GetDataTable, the same entry point the query
                ' methods use.
                AccessDb.GetDataTable(sb.ToString())


            Catch e As Exception

                'Error deleteding from table [GenderTypes].
                Throw

            End Try

        End Sub

        ''' <summary>
        ''' WhereSQL follows the same verbatim rule as GetGenderTypesWhere. Every row matching the
        ''' condition is removed, and the call does not wrap errors, so they reach the caller
        ''' directly.
        ''' </summary>
        Public Sub DeleteWhere(ByVal WhereSQL As String)

            Dim sb As New StringBuilder
            sb.Append("DELETE * FROM [GenderTypes] WHERE ")
            sb.Append(WhereSQL)

            AccessDb.GetDataTable(sb.ToString())

        End Sub

        ''' <summary>
        ''' Only biz.GenderTypeID is read, so biz must not be Nothing. The query selects the
        ''' Applicants rows whose GenderTypeID column equals that value.
        ''' </summary>
        Public Function GetApplicants(ByVal biz As Common.Business.GenderType) As List(Of Common.Business.Applicant)

            Dim t As DataTable

            Dim sb As New StringBuilder
            sb.Append("SELECT * FROM [Applicants] ")
            sb.Append(" WHERE ")
            sb.Append(" [Applicants].[GenderTypeID]=" + biz.GenderTypeID.ToString)

            t = AccessDb.GetDataTable(sb.ToString())

            Dim dr As DataRow
            Dim i As Integer

            ' As in the other list methods, a gender type with no applicants gives an empty list.
            GetApplicants = New List(Of Common.Business.Applicant)

            For i = 0 To t.Rows.Count - 1

                dr = t.Rows(i)

                ' Each column is copied into a local of the same name before the constructor call.
                ' A column missing from [Applicants] makes the DataRow indexer throw, and the
                ' whole call fails.
                Dim ApplicantID As Integer = dbUtility.NullToZero(dr("ApplicantID"))
                Dim Address1 As String = dbUtility.NullToString(dr("Address1"))
                Dim Address2 As String = dbUtility.NullToString(dr("Address2"))
                Dim Address3 As String = dbUtility.NullToString(dr("Address3"))
                Dim ApplicationDate As Date = dbUtility.NullToDate(dr("ApplicationDate"))
                Dim BirthDate As Date = dbUtility.NullToDate(dr("BirthDate"))
                Dim CellPhone As String = dbUtility.NullToString(dr("CellPhone"))
                Dim City As String = dbUtility.NullToString(dr("City"))
                Dim CodeID As Integer = dbUtility.NullToZero(dr("CodeID"))
                Dim Comments As String = dbUtility.NullToString(dr("Comments"))
                Dim DateHired As Date = dbUtility.NullToDate(dr("DateHired"))
                Dim DateStamp As Date = dbUtility.NullToDate(dr("DateStamp"))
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
                Dim Name As String = dbUtility.NullToString(dr("Name"))
                Dim OfficePhone As String = dbUtility.NullToString(dr("OfficePhone"))
                Dim ReferenceID As Integer = dbUtility.NullToZero(dr("ReferenceID"))
                Dim TaxNumber As String = dbUtility.NullToString(dr("TaxNumber"))
                Dim VeteranTypeID As Integer = dbUtility.NullToZero(dr("VeteranTypeID"))
                Dim Wages As Double = dbUtility.NullToZero(dr("Wages"))
                Dim Zip As String = dbUtility.NullToString(dr("Zip"))

                ' Arguments are passed by position, so their order must follow the parameter order
                ' of the Applicant constructor. Many neighbouring arguments share a type (String,
                ' Date, Integer), so swapping two of them would still compile but fill the wrong
                ' fields.
                GetApplicants.Add(New Common.Business.Applicant(ApplicantID, Address1, Address2, Address3, _
                                                                             ApplicationDate, BirthDate, CellPhone, _
                                                                             City, CodeID, Comments, DateHired, _
                                                                             DateStamp, Degrees, DistrictID, _
                                                                             Email, Exemptions, FaxPhone, FirstName, GenderTypeID, _
                                                                             HomePhone, IsMobile, Languages, LastName, _
                                                                             MiddleName, Name, OfficePhone, _
                                                                             ReferenceID, TaxNumber, VeteranTypeID, _
                                                                             Wages, Zip))

            Next

        End Function


        ''' <summary>
        ''' This mirrors GetApplicants for the [Employees] table. The column sets differ, for
        ''' example CityID and ZipCode here against City and Zip there, so the two mappings cannot
        ''' be shared.
        ''' </summary>
        Public Function GetEmployees(ByVal biz As Common.Business.GenderType) As List(Of Common.Business.Employee)

            Dim t As DataTable

            Dim sb As New StringBuilder
            sb.Append("SELECT * FROM [Employees] ")
            sb.Append(" WHERE ")
            sb.Append(" [Employees].[GenderTypeID]=" + biz.GenderTypeID.ToString)

            t = AccessDb.GetDataTable(sb.ToString())

            Dim dr As DataRow
            Dim i As Integer

            GetEmployees = New List(Of Common.Business.Employee)

            For i = 0 To t.Rows.Count - 1

                dr = t.Rows(i)

                ' Every Employees column read here must exist in the table, because a single
                ' unknown name makes the indexer throw for the first row and the whole call fails.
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

                ' As with Applicant, the Employee constructor arguments are positional. Inserting
                ' or reordering a column means changing the locals, this call and the constructor
                ' together.
                GetEmployees.Add(New Common.Business.Employee(EmployeeID, Address1, _
                                        Address2, Address3, _
                                        BirthDate, BonusPercent, _
                                        CellPhone, CityID, _
                                        CodeID, Comments, _
                                        DateStamp, Degrees, _
                                        DepartmentID, DistrictID, _
                                        Email1, Email2, _
                                        Exemptions, FaxPhone, _
                                        FirstName, GenderTypeID, _
                                        HireDate, HomePhone, _
                                        IsHourly, IsRehirable, _
                                        LaborerID, Languages, _
                                        LastName, LocationID, _
                                        MiddleName, MobilityTypeID, _
                                        Name, Number, _
                                        OfficePhone, PlanID, _
                                        PositionDate, PositionID, _
                                        ReferenceID, ReviewDate, _
                                        Salary, SeparationDate, _
                                        StatusID, SupervisorEmployeeID, _
                                        TaxNumber, VeteranTypeID, _
                                        W4StatusID, ZipCode))

            Next

        End Function


        ''' <summary>
        ''' The count is taken by fetching every row of [GenderTypes] and reading Rows.Count. For
        ''' the same data it therefore equals the number of entries GetAllGenderTypes returns, and
        ''' it is 0 for an empty table.
        ''' </summary>
        Public Function Count() As Int32

            Dim sb As New StringBuilder
            sb.Append("SELECT * FROM [GenderTypes]")

            Dim t As DataTable = AccessDb.GetDataTable(sb.ToString())

            Count = t.Rows.Count

        End Function


    End Class
End Namespace
