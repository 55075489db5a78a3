Imports Common.Business

Namespace Database.Access
''' <summary>
''' Maps rows of the [Plans] table to Plan objects using the PlanID and Name columns. It also loads
''' the Employees whose PlanID column points at a given plan. All SQL is built as text and run
''' through AccessDb.
''' </summary>
Public Class PlanDAO

    ''' <summary>
    ''' InitializeClass has an empty body, so construction does nothing beyond creating the object.
    ''' </summary>
    Public Sub New()
        InitializeClass()
    End Sub

    Private Sub InitializeClass()
    End Sub

#Region "C.R.U.D Methods"

#Region "SELECT Methods"


    ''' <summary>
    ''' Returns a Plan object filled with the data taken from the DB
    ''' </summary>
    Public Function GetByPrimaryKey(ByVal PlanID As Integer) As Plan

        Dim sql As New Text.StringBuilder

        sql.Append("SELECT * FROM [Plans] WHERE ")

        ' PlanID is an Integer and goes in unquoted; for 5 the query ends with "[PlanID]=5".
        sql.Append(" [PlanID]=" & PlanID.ToString)

        Dim dt As DataTable = AccessDb.GetDataTable(sql.ToString())

        Dim dr As DataRow = Nothing
        dr = dt.Rows(0)

        Dim biz As New Plan
        ' The same PlanID and Name mapping is repeated in GetPlansWhere, GetPlanTableWhere and
        ' GetAllPlans, so a new column must be added to each of them.
        biz.PlanID = dbUtility.NullToZero(dr("PlanID"))
        biz.Name = dbUtility.NullToString(dr("Name"))

        Return biz

    End Function

    ''' <summary>
    ''' Returns a collection Of Plan objects With the Of Plan objects With the given criteria from the DB
    ''' </summary>
    Public Function GetPlansWhere(ByVal WhereSQL As String) As List(Of Plan)

        Dim sql As New Text.StringBuilder

        sql.Append("SELECT * FROM [Plans] WHERE ")

        ' WhereSQL is placed directly after "WHERE ", so it must be a full condition without the
        ' keyword, for example "[PlanID]>3".
        sql.Append(WhereSQL)

        Dim dt As DataTable = AccessDb.GetDataTable(sql.ToString())

        Dim dr As DataRow = Nothing
        Dim c As New List(Of Plan)
        ' With no matching rows the loop does not run and an empty list is returned.
        For i As Integer = 0 To dt.Rows.Count - 1
            dr = dt.Rows(i)
            Dim biz As New Plan
            biz.PlanID = dbUtility.NullToZero(dr("PlanID"))
            biz.Name = dbUtility.NullToString(dr("Name"))

            c.Add(biz)
        Next
        Return c

    End Function

    ''' <summary>
    ''' Runs the same query as GetPlansWhere but returns the rows in a typed Schema.PlanTable rather
    ''' than a list.
    ''' </summary>
    Public Function GetPlanTableWhere(ByVal WhereSQL As String) As Schema.PlanTable

        Dim sql As New Text.StringBuilder

        sql.Append("SELECT * FROM [Plans] WHERE ")

        sql.Append(WhereSQL)

        Dim dt As DataTable = AccessDb.GetDataTable(sql.ToString())

        Dim dr As DataRow = Nothing
        Dim c As New Schema.PlanTable
        Dim row As Schema.PlanRow = Nothing
        For i As Integer = 0 To dt.Rows.Count - 1
            dr = dt.Rows(i)
            ' NewPlanRow creates a row with the PlanTable's columns that stays outside the table
            ' until AddPlanRow adds it.
            row = c.NewPlanRow()
            row.PlanID = dbUtility.NullToZero(dr("PlanID"))
            row.Name = dbUtility.NullToString(dr("Name"))

            c.AddPlanRow(row)
        Next
        Return c

    End Function

    Public Function GetAllPlans() As List(Of Plan)

        Dim sql As New Text.StringBuilder

        sql.Append("SELECT * FROM [Plans]")

        Dim dt As DataTable = AccessDb.GetDataTable(sql.ToString())

        Dim dr As DataRow = Nothing
        Dim c As New List(Of Plan)
        For i As Integer = 0 To dt.Rows.Count - 1
            dr = dt.Rows(i)
            Dim biz As New Plan
            biz.PlanID = dbUtility.NullToZero(dr("PlanID"))
            biz.Name = dbUtility.NullToString(dr("Name"))

            c.Add(biz)
        Next
        Return c

    End Function

#End Region

#Region "INSERT Method"

    ''' <summary>
    ''' Inserts a new record  into the DB and returns the primary key value for the new record
    ''' </summary>
    Public Function Insert(ByVal biz As Plan) As Integer

        Dim sql As New Text.StringBuilder

        sql.Append("INSERT INTO [Plans] ( ")

        ' Only Name is written; PlanID is absent from both lists, so the database supplies the new
        ' key.
        sql.Append("[Name] ")


        sql.Append(") VALUES ( ")

        ' Name is enclosed in double quotes with inner double quotes doubled, so Gold "Plus"
        ' becomes "Gold ""Plus""".
        sql.Append("""" & biz.Name.ToString.Replace("""", """""") & """")

        sql.Append(")")

        Return AccessDb.Insert(sql.ToString, True)

    End Function

#End Region

#Region "UPDATE Method"

    Public Sub Update(ByVal biz As Plan)

        Dim sql As New Text.StringBuilder

        sql.Append("UPDATE [Plans] ")
        sql.Append(" SET ")

        sql.Append(" [Name]=""" & biz.Name.ToString().Replace("""", """""") & """ ")

        ' The WHERE clause restricts the update to the row whose PlanID equals biz.PlanID; Name is
        ' always replaced with biz.Name.
        sql.Append(" WHERE [PlanID]=" & biz.PlanID.ToString)

        AccessDb.Update(sql.ToString)

    End Sub

#End Region

#Region "DELETE Methods"

    Public Sub Delete(ByVal PlanID As Integer)

        Try

            Dim sql As New Text.StringBuilder

            sql.Append("DELETE * FROM [Plans] WHERE ")

            sql.Append(" [PlanID]=" & PlanID.ToString)

            AccessDb.GetDataTable(sql.ToString())

        Catch ex As Exception

            ' Throw without an argument passes the caught exception on unchanged.
            Throw

        End Try

    End Sub

    ''' <summary>
    ''' WhereSQL is used exactly as in GetPlansWhere, and every row the condition matches is
    ''' removed.
    ''' </summary>
    Public Sub DeleteWhere(ByVal WhereSQL As String)

        Dim sql As New Text.StringBuilder

        sql.Append("DELETE * FROM [Plans] WHERE ")

        sql.Append(WhereSQL)

        AccessDb.GetDataTable(sql.ToString())

    End Sub

#End Region

#Region "GET METHODS for Related Tables"

#Region "Employees"

    ''' <summary>
    ''' Only biz.PlanID is read from the argument. The link is the Employees table's own PlanID
    ''' column, so a plan with no employees yields an empty list.
    ''' </summary>
    Public Function GetEmployees(ByVal biz As Common.Business.Plan) As List(Of Common.Business.Employee)
        Dim sql As New Text.StringBuilder

        sql.Append("SELECT * FROM [Employees] ")

        sql.Append(" WHERE ")
        ' For a plan with PlanID 2, the filter becomes "[Employees].[PlanID]=2".
        sql.Append(" [Employees].[PlanID]=" & biz.PlanID.ToString)
        Dim dt As DataTable = AccessDb.GetDataTable(sql.ToString())
        Dim dr As DataRow

        Dim c As New List(Of Common.Business.Employee)
        For i As Integer = 0 To dt.Rows.Count - 1
            dr = dt.Rows(i)
            ' Each column is read into a local whose type matches the Employee constructor
            ' parameter it feeds. The helper is chosen by that type: NullToDate for Date,
            ' NullToBool for Boolean, NullToString for String and NullToZero for numbers.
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
            ' The arguments are positional, so their order must follow the Employee constructor's
            ' parameter list. Swapping two of the same type, such as Address1 and Address2, would
            ' still compile but put each value in the wrong property.
            c.Add(New Common.Business.Employee(EmployeeID, Address1, Address2, Address3, BirthDate, BonusPercent, CellPhone, CityID, CodeID, Comments, DateStamp, Degrees, DepartmentID, DistrictID, Email1, Email2, Exemptions, FaxPhone, FirstName, GenderTypeID, HireDate, HomePhone, IsHourly, IsRehirable, LaborerID, Languages, LastName, LocationID, MiddleName, MobilityTypeID, Name, Number, OfficePhone, PlanID, PositionDate, PositionID, ReferenceID, ReviewDate, Salary, SeparationDate, StatusID, SupervisorEmployeeID, TaxNumber, VeteranTypeID, W4StatusID, ZipCode))
        Next
        Return c

    End Function

#End Region

#End Region


#Region "COUNT Methods"


    ''' <summary>
    ''' Fetches every row of [Plans] and returns the row count of the resulting DataTable.
    ''' </summary>
    Public Function Count() As Integer

        Dim sql As New Text.StringBuilder

        sql.Append("SELECT * FROM [Plans]")

        Dim dt As DataTable = AccessDb.GetDataTable(sql.ToString())

        Return dt.Rows.Count

    End Function

#End Region

#End Region

End Class
End Namespace
