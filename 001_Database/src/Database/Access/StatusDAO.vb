' Reads and writes the Statuses table as Common.Business.Status objects or a typed
' Schema.StatusTable, and loads the Day and Employee records that refer to a given status. Each
' method builds SQL text, runs it through AccessDb, and copies StatusID, Blue, Green, Name, Red
' and StatusTypeID through dbUtility helpers. The two related-record methods query Days and
' Employees by StatusID, gather each row's columns into locals and pass them by position to a
' constructor. No fields are kept, so methods can be called in any order on any instance.
Imports System
Imports System.Collections.Generic
Imports System.Data
Imports Microsoft.VisualBasic
Imports System.Text
Imports Common.Business
Imports Database

Namespace Database.Access
    Public Class StatusDAO
        ''' <summary>
        ''' The constructor only calls InitializeClass, whose body is empty, so a new instance needs
        ''' no further setup.
        ''' </summary>
        Public Sub New()
            InitializeClass()
        End Sub

#Region "Member Functions"

        Private Sub InitializeClass()
        End Sub

#End Region

#Region "Select Methods"

        ''' <summary>
        ''' Expects at most one matching row. When none matches, it returns Nothing.
        ''' </summary>
        Public Function GetByPrimaryKey(ByVal StatusID As Integer) As Common.Business.Status
            Dim sb As New StringBuilder
            sb.Append("SELECT * FROM [Statuses] WHERE ")
            ' The ID is concatenated unquoted, so StatusID 3 gives "[StatusID]=3", and only
            ' dt.Rows(0) is mapped after that.
            sb.Append(" [StatusID]=" & StatusID.ToString)

            Dim dt As DataTable = AccessDb.GetDataTable(sb.ToString)
            Dim row As DataRow = Nothing
            If dt.Rows.Count = 0 Then Return Nothing
            row = dt.Rows(0)

            Dim biz As New Common.Business.Status
            biz.StatusID = dbUtility.NullToZero(row("StatusID"))
            biz.Blue = dbUtility.NullToZero(row("Blue"))
            biz.Green = dbUtility.NullToZero(row("Green"))
            ' Name is the only column read through NullToString; StatusID, the colour columns and
            ' StatusTypeID all go through NullToZero.
            biz.Name = dbUtility.NullToString(row("Name"))
            biz.Red = dbUtility.NullToZero(row("Red"))
            biz.StatusTypeID = dbUtility.NullToZero(row("StatusTypeID"))
            Return biz
        End Function

        ''' <summary>
        ''' WhereSQL follows "WHERE " unchanged, so "[StatusTypeID]=2" selects the statuses of that
        ''' type. An empty string leaves a bare WHERE that the database rejects, so GetAllStatuses
        ''' is the call for everything. When nothing matches, the result is an empty list rather
        ''' than Nothing.
        ''' </summary>
        Public Function GetStatusesWhere(ByVal WhereSQL As String) As List(Of Common.Business.Status)
            Dim sb As New StringBuilder
            sb.Append("SELECT * FROM [Statuses] WHERE ")
            sb.Append(WhereSQL)

            Dim dt As DataTable = AccessDb.GetDataTable(sb.ToString)
            Dim row As DataRow = Nothing

            Dim statuslist As New List(Of Common.Business.Status)
            Dim i As Integer
            For i = 0 To dt.Rows.Count - 1
                row = dt.Rows(i)
                Dim biz As New Common.Business.Status
                ' This mapping is repeated in GetByPrimaryKey, GetStatusTableWhere and
                ' GetAllStatuses, so a change to the Statuses columns has to be made in each copy.
                biz.StatusID = dbUtility.NullToZero(row("StatusID"))
                biz.Blue = dbUtility.NullToZero(row("Blue"))
                biz.Green = dbUtility.NullToZero(row("Green"))
                biz.Name = dbUtility.NullToString(row("Name"))
                biz.Red = dbUtility.NullToZero(row("Red"))
                biz.StatusTypeID = dbUtility.NullToZero(row("StatusTypeID"))
                statuslist.Add(biz)
            Next

            Return statuslist
        End Function

        ''' <summary>
        ''' Filters the same way as GetStatusesWhere but fills a Schema.StatusTable instead of a
        ''' list.
        ''' </summary>
        Public Function GetStatusTableWhere(ByVal WhereSQL As String) As Schema.StatusTable
            Dim sb As New StringBuilder
            sb.Append("SELECT * FROM [Statuses] WHERE ")
            sb.Append(WhereSQL)

            Dim dt As DataTable = AccessDb.GetDataTable(sb.ToString)
            Dim row As DataRow = Nothing
            Dim statustable As Schema.StatusTable = New Schema.StatusTable
            Dim statusrow As Schema.StatusRow = Nothing

            Dim i As Integer
            For i = 0 To dt.Rows.Count - 1
                row = dt.Rows(i)
                ' NewStatusRow gives a detached row shaped like the table, and it joins the
                ' returned table only once AddStatusRow is called.
                statusrow = statustable.NewStatusRow
                statusrow.StatusID = dbUtility.NullToZero(row("StatusID"))
                statusrow.Blue = dbUtility.NullToZero(row("Blue"))
                statusrow.Green = dbUtility.NullToZero(row("Green"))
                statusrow.Name = dbUtility.NullToString(row("Name"))
                statusrow.Red = dbUtility.NullToZero(row("Red"))
                statusrow.StatusTypeID = dbUtility.NullToZero(row("StatusTypeID"))
                statustable.AddStatusRow(statusrow)
            Next

            Return statustable
        End Function

        ''' <summary>
        ''' Runs an unfiltered SELECT over Statuses and maps the columns exactly as GetStatusesWhere
        ''' does.
        ''' </summary>
        Public Function GetAllStatuses() As List(Of Common.Business.Status)
            Dim sb As New StringBuilder
            sb.Append("SELECT * FROM [Statuses]")

            Dim dt As DataTable = AccessDb.GetDataTable(sb.ToString)
            Dim row As DataRow = Nothing

            Dim statuslist As New List(Of Common.Business.Status)
            Dim i As Integer
            For i = 0 To dt.Rows.Count - 1
                row = dt.Rows(i)
                Dim biz As New Common.Business.Status
                biz.StatusID = dbUtility.NullToZero(row("StatusID"))
                biz.Blue = dbUtility.NullToZero(row("Blue"))
                biz.Green = dbUtility.NullToZero(row("Green"))
                biz.Name = dbUtility.NullToString(row("Name"))
                biz.Red = dbUtility.NullToZero(row("Red"))
                biz.StatusTypeID = dbUtility.NullToZero(row("StatusTypeID"))
                statuslist.Add(biz)
            Next

            Return statuslist
        End Function
#End Region

#Region "Insert Methods"

        ''' <summary>
        ''' StatusID is not in the column list, so the object's key is ignored on insert. The colour
        ''' and type numbers are written inside single quotes, while Name is written inside double
        ''' quotes.
        ''' </summary>
        Public Function Insert(ByVal biz As Common.Business.Status) As Integer
            Dim sb As New StringBuilder
            sb.Append("INSERT INTO [Statuses] ( ")
            sb.Append("[Blue], ")
            sb.Append("[Green], ")
            sb.Append("[Name], ")
            sb.Append("[Red], ")
            sb.Append("[StatusTypeID] ")
            sb.Append(") VALUES ( ")
            sb.Append("'" & biz.Blue.ToString & "'")
            sb.Append(", ")
            sb.Append("'" & biz.Green.ToString & "'")
            sb.Append(", ")
            ' Embedded double quotes are doubled so the literal stays closed: a Name of Say "Hi"
            ' is written as "Say ""Hi""". If Name is Nothing, the ToString call throws before any
            ' SQL is sent.
            sb.Append("""" & biz.Name.ToString.Replace("""", """""") & """")
            sb.Append(", ")
            sb.Append("'" & biz.Red.ToString & "'")
            sb.Append(", ")
            sb.Append("'" & biz.StatusTypeID.ToString & "'")
            sb.Append(")")
            ' The return value is whatever AccessDb.Insert gives for this statement with True as
            ' its second argument.
            Return AccessDb.Insert(sb.ToString, True)
        End Function

#End Region

#Region "Update Methods"

        ''' <summary>
        ''' Overwrites every non-key column of the row whose StatusID equals biz.StatusID, and if no
        ''' row has that ID the statement changes nothing.
        ''' </summary>
        Public Sub Update(ByVal biz As Common.Business.Status)
            Dim sb As New StringBuilder
            sb.Append("UPDATE [Statuses] ")
            sb.Append(" SET ")
            ' The numeric columns are quoted like text, the same way Insert writes them.
            sb.Append(" [Blue]='" & biz.Blue.ToString & "', ")
            sb.Append(" [Green]='" & biz.Green.ToString & "', ")
            ' Name gets the same double-quote doubling as in Insert, so any name that Insert
            ' accepts can also be written back here.
            sb.Append(" [Name]=""" & biz.Name.ToString.Replace("""", """""") & """, ")
            sb.Append(" [Red]='" & biz.Red.ToString & "', ")
            sb.Append(" [StatusTypeID]='" & biz.StatusTypeID.ToString & "' ")
            sb.Append(" WHERE [StatusID]=" & biz.StatusID.ToString)
            AccessDb.Update(sb.ToString)
        End Sub

#End Region

#Region "Delete Methods"

        ''' <summary>
        ''' Any exception raised by the delete is passed on to the caller, so a failed delete is
        ''' reported rather than hidden.
        ''' </summary>
        Public Sub Delete(ByVal StatusID As Integer)
            Try
                Dim sb As New StringBuilder
                sb.Append("DELETE * FROM [Statuses] WHERE ")
                ' Only the row with exactly this StatusID is targeted, and a missing key deletes
                ' nothing. This method sends no statement to Days or Employees, so their rows that
                ' carry this StatusID are left as they are.
                sb.Append(" [StatusID]=" & StatusID.ToString)
                Dim dt As DataTable = AccessDb.GetDataTable(sb.ToString)
            Catch se As Exception
                Throw
            End Try
        End Sub

        ''' <summary>
        ''' As in GetStatusesWhere, the condition text after "WHERE " decides which statuses are
        ''' removed, and an empty string produces an invalid statement.
        ''' </summary>
        Public Sub DeleteWhere(ByVal WhereSQL As String)
            Dim sb As New StringBuilder
            sb.Append("DELETE * FROM [Statuses] WHERE ")
            sb.Append(WhereSQL)

            Dim dt As DataTable = AccessDb.GetDataTable(sb.ToString)
        End Sub

#End Region

#Region "Having Methods"

        ''' <summary>
        ''' Returns every Days row whose StatusID equals biz.StatusID, and no other property of biz
        ''' is read. A biz of Nothing raises NullReferenceException when the key is read, and a
        ''' status with no days gives an empty list.
        ''' </summary>
        Public Function GetDays(ByVal biz As Common.Business.Status) As List(Of Common.Business.Day)
            Dim sb As New StringBuilder
            sb.Append("SELECT * FROM [Days] ")
            sb.Append(" WHERE ")
            sb.Append(" [Days].[StatusID]=" & biz.StatusID.ToString)

            Dim dt As DataTable = AccessDb.GetDataTable(sb.ToString)
            Dim daylist As List(Of Common.Business.Day) = New List(Of Common.Business.Day)

            ' These locals hold one row's values at a time. Each is reassigned on every pass
            ' before the constructor call, so no value carries over from the previous row.
            Dim DayID As Integer
            Dim EmployeeID As Integer
            Dim Overtime As Double
            Dim StatusID As Integer
            Dim Value As Double
            Dim WeekDayID As Integer
            Dim WeekID As Integer
            Dim row As DataRow

            Dim i As Integer
            For i = 0 To dt.Rows.Count - 1
                row = dt.Rows(i)
                DayID = dbUtility.NullToZero(row("DayID"))
                EmployeeID = dbUtility.NullToZero(row("EmployeeID"))
                Overtime = dbUtility.NullToZero(row("Overtime"))
                StatusID = dbUtility.NullToZero(row("StatusID"))
                Value = dbUtility.NullToZero(row("Value"))
                WeekDayID = dbUtility.NullToZero(row("WeekDayID"))
                WeekID = dbUtility.NullToZero(row("WeekID"))
                ' The Day constructor takes its arguments by position in this order. Swapping two
                ' Integer or two Double arguments would still compile but would store the values
                ' in the wrong fields.
                daylist.Add(New Common.Business.Day(DayID, EmployeeID, Overtime, StatusID, Value, WeekDayID, WeekID))
            Next

            Return daylist
        End Function

        ''' <summary>
        ''' Loads every Employees row whose StatusID matches biz.StatusID, reading only that
        ''' property of biz; an unused status gives an empty list.
        ''' </summary>
        Public Function GetEmployees(ByVal biz As Common.Business.Status) As List(Of Common.Business.Employee)
            Dim sb As New StringBuilder
            sb.Append("SELECT * FROM [Employees] ")
            sb.Append(" WHERE ")
            sb.Append(" [Employees].[StatusID]=" & biz.StatusID.ToString)

            Dim dt As DataTable = AccessDb.GetDataTable(sb.ToString)
            Dim employeelist As List(Of Common.Business.Employee) = New List(Of Common.Business.Employee)

            ' There is one local per Employees column, declared alphabetically, and the loop below
            ' overwrites each of them on every pass before it is used.
            Dim Address1 As String
            Dim Address2 As String
            Dim Address3 As String
            Dim BirthDate As Date
            Dim BonusPercent As Integer
            Dim CellPhone As String
            Dim CityID As Integer
            Dim CodeID As Integer
            Dim Comments As String
            Dim DateStamp As Date
            Dim Degrees As String
            Dim DepartmentID As Integer
            Dim DistrictID As Integer
            Dim Email1 As String
            Dim Email2 As String
            Dim EmployeeID As Integer
            Dim Exemptions As Integer
            Dim FaxPhone As String
            Dim FirstName As String
            Dim GenderTypeID As Integer
            Dim HireDate As Date
            Dim HomePhone As String
            Dim IsHourly As Boolean
            Dim IsRehirable As Boolean
            Dim LaborerID As Integer
            Dim Languages As String
            Dim LastName As String
            Dim LocationID As Integer
            Dim MiddleName As String
            Dim MobilityTypeID As Integer
            Dim Name As String
            Dim Number As String
            Dim OfficePhone As String
            Dim PlanID As Integer
            Dim PositionDate As Date
            Dim PositionID As Integer
            Dim ReferenceID As Integer
            Dim ReviewDate As Date
            Dim Salary As Double
            Dim SeparationDate As Date
            Dim StatusID As Integer
            Dim SupervisorEmployeeID As Integer
            Dim TaxNumber As String
            Dim VeteranTypeID As Integer
            Dim W4StatusID As Integer
            Dim ZipCode As String
            Dim row As DataRow
            Dim i As Integer
            For i = 0 To dt.Rows.Count - 1
                row = dt.Rows(i)
                ' Text columns go through NullToString, date columns through NullToDate, IsHourly
                ' and IsRehirable through NullToBool, and the remaining ID and numeric columns
                ' through NullToZero.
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
                ' Arguments are positional: EmployeeID comes first, then the other columns in
                ' alphabetical order. Many neighbours share a type, such as the Address strings or
                ' the date fields, so reordering them would compile cleanly but put values in the
                ' wrong fields.
                employeelist.Add(New Common.Business.Employee(EmployeeID, Address1, Address2, Address3, BirthDate, BonusPercent, CellPhone, CityID, CodeID, Comments, DateStamp, Degrees, DepartmentID, DistrictID, Email1, Email2, Exemptions, FaxPhone, FirstName, GenderTypeID, HireDate, HomePhone, IsHourly, IsRehirable, LaborerID, Languages, LastName, LocationID, MiddleName, MobilityTypeID, Name, Number, OfficePhone, PlanID, PositionDate, PositionID, ReferenceID, ReviewDate, Salary, SeparationDate, StatusID, SupervisorEmployeeID, TaxNumber, VeteranTypeID, W4StatusID, ZipCode))
            Next
            Return employeelist
        End Function


#End Region

        ''' <summary>
        ''' Counts statuses by loading the whole Statuses table and reading Rows.Count, so the cost
        ''' grows with the number of rows.
        ''' </summary>
        Public Function Count() As Integer
            Dim sb As New StringBuilder
            sb.Append("SELECT * FROM [Statuses]")

            Dim dt As DataTable = AccessDb.GetDataTable(sb.ToString)
            Return dt.Rows.Count
        End Function

    End Class
End Namespace
