Imports System.Data
Imports System.Data.OleDb
Imports System.Text
Imports Common.Business

Namespace Database.Access

#Region " MobilityTypeDAO "
''' <summary>
''' Provides data access for MobilityType business objects.
''' </summary>
Public Class MobilityTypeDAO

    ''' <summary>
    ''' MobilityTypeDAO declares no fields, so an instance carries no state between calls and each
    ''' method builds and runs its own SQL text through AccessDb.
    ''' </summary>
    Public Sub New()
        InitializeClass()
    End Sub

    Private Sub InitializeClass()

    End Sub

    ''' <summary>
    ''' Returns Nothing when no [MobilityTypes] row has this id, so callers must check the result
    ''' before reading it; when rows exist only the first one is mapped.
    ''' </summary>
    Public Function GetByPrimaryKey(ByVal MobilityTypeID As Integer) As MobilityType

        'Sql example:
        'SELECT * FROM [MobilityTypes] WHERE  [MobilityTypeID]=1
        Dim sSQL As New StringBuilder
        sSQL.Append("SELECT * FROM [MobilityTypes] WHERE ")
        ' The id goes into the condition as plain digits, so an id of 7 gives SELECT * FROM
        ' [MobilityTypes] WHERE  [MobilityTypeID]=7.
        sSQL.Append(" [MobilityTypeID]=" & MobilityTypeID.ToString)
        Dim dt As DataTable = AccessDb.GetDataTable(sSQL.ToString)
        Dim dr As DataRow = Nothing
        ' This check must come before Rows(0), which would otherwise throw on an empty result.
        If dt.Rows.Count = 0 Then Return Nothing
        dr = dt.Rows(0)
        Dim biz As New MobilityType
        'Fill all properties of MobilityType business object. All FK's and PK fill in here.
        biz.MobilityTypeID = dbUtility.NullToZero(dr("MobilityTypeID"))
        biz.Name = dbUtility.NullToString(dr("Name"))

        Return biz

    End Function

    ''' <summary>
    ''' WhereSQL is appended verbatim after "WHERE ", so it must be a complete condition without the
    ''' keyword, such as [Name]="Walking". An empty string leaves a bare WHERE and the statement
    ''' fails, while a condition that matches nothing gives an empty list rather than Nothing.
    ''' </summary>
    Public Function GetMobilityTypesWhere(ByVal WhereSQL As String) As List(Of MobilityType)

        Dim sSQL As New StringBuilder
        sSQL.Append("SELECT * FROM [MobilityTypes] WHERE ")
        sSQL.Append(WhereSQL)
        Dim dt As DataTable = AccessDb.GetDataTable(sSQL.ToString)
        Dim dr As DataRow = Nothing
        Dim alToReturn As New List(Of MobilityType)
        Dim l As Integer
        ' With no rows the upper bound is -1, so the loop body never runs.
        For l = 0 To dt.Rows.Count - 1
            dr = dt.Rows(l)
            ' Dim with New inside the loop creates a fresh object on each pass, so the list holds
            ' a distinct instance per row rather than one object refilled.
            Dim biz As New MobilityType
            'Fill all properties of MobilityType business object. All FK's and PK fill in here.
            biz.MobilityTypeID = dbUtility.NullToZero(dr("MobilityTypeID"))
            biz.Name = dbUtility.NullToString(dr("Name"))

            alToReturn.Add(biz)
        Next

        Return alToReturn

    End Function

    ''' <summary>
    ''' Takes the same WhereSQL as GetMobilityTypesWhere but copies the rows into a typed table
    ''' instead of business objects.
    ''' </summary>
    Public Function GetMobilityTypeTableWhere(ByVal WhereSQL As String) As Schema.MobilityTypeTable

        Dim sSQL As New StringBuilder
        sSQL.Append("SELECT * FROM [MobilityTypes] WHERE ")
        sSQL.Append(WhereSQL)
        Dim dt As DataTable = AccessDb.GetDataTable(sSQL.ToString)
        Dim dr As DataRow = Nothing
        Dim dt2 As New Schema.MobilityTypeTable
        Dim dr2 As Schema.MobilityTypeRow = Nothing
        Dim l As Integer
        For l = 0 To dt.Rows.Count - 1
            dr = dt.Rows(l)
            ' NewMobilityTypeRow only builds a row with the table's schema; the row joins dt2 when
            ' AddMobilityTypeRow runs after its fields are set.
            dr2 = dt2.NewMobilityTypeRow
            'Fill all properties of MobilityType business object. All FK's and PK fill in here.
            dr2.MobilityTypeID = dbUtility.NullToZero(dr("MobilityTypeID"))
            dr2.Name = dbUtility.NullToString(dr("Name"))

            dt2.AddMobilityTypeRow(dr2)
        Next

        Return dt2

    End Function

    ''' <summary>
    ''' Reads every row with no filter and maps the same two columns as GetMobilityTypesWhere; an
    ''' empty table gives an empty list.
    ''' </summary>
    Public Function GetAllMobilityTypes() As List(Of MobilityType)

        Dim sSQL As New StringBuilder
        sSQL.Append("SELECT * FROM [MobilityTypes]")
        Dim dt As DataTable = AccessDb.GetDataTable(sSQL.ToString)
        Dim dr As DataRow = Nothing
        Dim alToReturn As New List(Of MobilityType)
        Dim l As Integer
        For l = 0 To dt.Rows.Count - 1
            dr = dt.Rows(l)
            Dim biz As New MobilityType
            'Fill all properties of MobilityType business object. All FK's and PK fill in here.
            biz.MobilityTypeID = dbUtility.NullToZero(dr("MobilityTypeID"))
            biz.Name = dbUtility.NullToString(dr("Name"))

            alToReturn.Add(biz)
        Next

        Return alToReturn

    End Function

    ''' <summary>
    ''' biz.Name must not be Nothing, because calling ToString on it throws NullReferenceException
    ''' before any SQL runs. MobilityTypeID is not in the column list, and whatever AccessDb.Insert
    ''' returns is converted by CInt, which throws if it cannot become an Integer.
    ''' </summary>
    Public Function Insert(ByVal biz As MobilityType) As Integer
        Dim sSQL As New StringBuilder
        sSQL.Append("INSERT INTO [MobilityTypes] ( ")
        sSQL.Append("[Name] ")
        sSQL.Append(") VALUES ( ")
        ' The name becomes a double-quoted Access SQL literal with each embedded double quote
        ' doubled, so Wheelchair "W" is written as "Wheelchair ""W""" and the quote cannot end the
        ' literal early.
        sSQL.Append(""""c & biz.Name.ToString.Replace("""", """""") & """"c)
        sSQL.Append(")")
        Return CInt(AccessDb.Insert(sSQL.ToString, True))
    End Function

    ''' <summary>
    ''' Only [Name] is rewritten, and biz.MobilityTypeID picks the row. If no row has that id, the
    ''' statement matches nothing and no row changes.
    ''' </summary>
    Public Sub Update(ByVal biz As MobilityType)
        Dim sSQL As New StringBuilder
        sSQL.Append("UPDATE [MobilityTypes] ")
        sSQL.Append(" SET ")
        ' Quoting follows the same doubling rule as Insert, and Name again must not be Nothing.
        sSQL.Append(" [Name]=""" & biz.Name.ToString.Replace("""", """""") & """ ")
        sSQL.Append(" WHERE [MobilityTypeID]=" & biz.MobilityTypeID.ToString)
        AccessDb.Update(sSQL.ToString)
    End Sub

    ''' <summary>
    ''' The catch rethrows with a bare Throw, which keeps the original stack trace, so the exception
    ''' reaches the caller just as it would without the Try.
    ''' </summary>
    Public Sub Delete(ByVal MobilityTypeID As Integer)
        Try
            Dim sSQL As New StringBuilder
            ' DELETE * FROM is the Access SQL form of a delete. The statement is sent through
            ' GetDataTable, and the table that call returns is discarded.
            sSQL.Append("DELETE * FROM [MobilityTypes] WHERE ")
            sSQL.Append(" [MobilityTypeID]=" & MobilityTypeID.ToString)
            AccessDb.GetDataTable(sSQL.ToString)
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Every row the condition matches is removed, and WhereSQL follows the same verbatim rule as
    ''' GetMobilityTypesWhere.
    ''' </summary>
    Public Sub DeleteWhere(ByVal WhereSQL As String)
        Dim sSQL As New StringBuilder
        sSQL.Append("DELETE * FROM [MobilityTypes] WHERE ")
        sSQL.Append(WhereSQL)
        AccessDb.GetDataTable(sSQL.ToString)
    End Sub

    ''' <summary>
    ''' Only biz.MobilityTypeID is read, to find the [Employees] rows that point at this type. No
    ''' join to [MobilityTypes] is made, so an id with no employees yields an empty list.
    ''' </summary>
    Public Function GetEmployees(ByVal biz As MobilityType) As List(Of Employee)

        Dim sSQL As New StringBuilder
        sSQL.Append("SELECT * FROM [Employees] ")
        sSQL.Append(" WHERE ")
        sSQL.Append(" [Employees].[MobilityTypeID]=" & biz.MobilityTypeID.ToString)
        Dim dt As DataTable = AccessDb.GetDataTable(sSQL.ToString)
        Dim alToReturn As New List(Of Employee)
            ' These locals are declared once and overwritten for each row. Every one is set from
            ' the current row before the constructor call, so no value carries over from the
            ' previous employee.
            Dim Address1 As String, Address2 As String, Address3 As String, BirthDate As DateTime, BonusPercent As Integer, CellPhone As String, CityID As Integer, CodeID As Integer, Comments As String, DateStamp As DateTime, Degrees As String, DepartmentID As Integer, DistrictID As Integer, Email1 As String, Email2 As String, EmployeeID As Integer, Exemptions As Integer, FaxPhone As String, FirstName As String, GenderTypeID As Integer, HireDate As DateTime, HomePhone As String, IsHourly As Boolean, IsRehirable As Boolean, LaborerID As Integer, Languages As String, LastName As String, LocationID As Integer, MiddleName As String, MobilityTypeID As Integer, Name As String, Number As String, OfficePhone As String, PlanID As Integer, PositionDate As DateTime, PositionID As Integer, ReferenceID As Integer, ReviewDate As DateTime, Salary As Double, SeparationDate As DateTime, StatusID As Integer, SupervisorEmployeeID As Integer, TaxNumber As String, VeteranTypeID As Integer, W4StatusID As Integer, ZipCode As String
        Dim l As Integer
        Dim dr As DataRow = Nothing
        For l = 0 To dt.Rows.Count - 1
            dr = dt.Rows(l)
            ' Each column is read with the helper for its field's kind: dates through NullToDate,
            ' flags through NullToBool, text through NullToString and numbers, Salary included,
            ' through NullToZero.
            EmployeeID = dbUtility.NullToZero(dr("EmployeeID"))
            Address1 = dbUtility.NullToString(dr("Address1"))
            Address2 = dbUtility.NullToString(dr("Address2"))
            Address3 = dbUtility.NullToString(dr("Address3"))
            BirthDate = dbUtility.NullToDate(dr("BirthDate"))
            BonusPercent = dbUtility.NullToZero(dr("BonusPercent"))
            CellPhone = dbUtility.NullToString(dr("CellPhone"))
            CityID = dbUtility.NullToZero(dr("CityID"))
            CodeID = dbUtility.NullToZero(dr("CodeID"))
            Comments = dbUtility.NullToString(dr("Comments"))
            DateStamp = dbUtility.NullToDate(dr("DateStamp"))
            Degrees = dbUtility.NullToString(dr("Degrees"))
            DepartmentID = dbUtility.NullToZero(dr("DepartmentID"))
            DistrictID = dbUtility.NullToZero(dr("DistrictID"))
            Email1 = dbUtility.NullToString(dr("Email1"))
            Email2 = dbUtility.NullToString(dr("Email2"))
            Exemptions = dbUtility.NullToZero(dr("Exemptions"))
            FaxPhone = dbUtility.NullToString(dr("FaxPhone"))
            FirstName = dbUtility.NullToString(dr("FirstName"))
            GenderTypeID = dbUtility.NullToZero(dr("GenderTypeID"))
            HireDate = dbUtility.NullToDate(dr("HireDate"))
            HomePhone = dbUtility.NullToString(dr("HomePhone"))
            IsHourly = dbUtility.NullToBool(dr("IsHourly"))
            IsRehirable = dbUtility.NullToBool(dr("IsRehirable"))
            LaborerID = dbUtility.NullToZero(dr("LaborerID"))
            Languages = dbUtility.NullToString(dr("Languages"))
            LastName = dbUtility.NullToString(dr("LastName"))
            LocationID = dbUtility.NullToZero(dr("LocationID"))
            MiddleName = dbUtility.NullToString(dr("MiddleName"))
            MobilityTypeID = dbUtility.NullToZero(dr("MobilityTypeID"))
            Name = dbUtility.NullToString(dr("Name"))
            Number = dbUtility.NullToString(dr("Number"))
            OfficePhone = dbUtility.NullToString(dr("OfficePhone"))
            PlanID = dbUtility.NullToZero(dr("PlanID"))
            PositionDate = dbUtility.NullToDate(dr("PositionDate"))
            PositionID = dbUtility.NullToZero(dr("PositionID"))
            ReferenceID = dbUtility.NullToZero(dr("ReferenceID"))
            ReviewDate = dbUtility.NullToDate(dr("ReviewDate"))
            Salary = dbUtility.NullToZero(dr("Salary"))
            SeparationDate = dbUtility.NullToDate(dr("SeparationDate"))
            StatusID = dbUtility.NullToZero(dr("StatusID"))
            SupervisorEmployeeID = dbUtility.NullToZero(dr("SupervisorEmployeeID"))
            TaxNumber = dbUtility.NullToString(dr("TaxNumber"))
            VeteranTypeID = dbUtility.NullToZero(dr("VeteranTypeID"))
            W4StatusID = dbUtility.NullToZero(dr("W4StatusID"))
            ZipCode = dbUtility.NullToString(dr("ZipCode"))
            ' Arguments are passed by position and must follow the Employee constructor's
            ' parameter order. Most are Strings or Integers, so swapping two of the same type
            ' still compiles but fills the wrong fields. EmployeeID comes first here even though
            ' the locals are declared alphabetically.
            alToReturn.Add(New Employee(EmployeeID, Address1, Address2, Address3, BirthDate, BonusPercent, CellPhone, CityID, CodeID, Comments, DateStamp, Degrees, DepartmentID, DistrictID, Email1, Email2, Exemptions, FaxPhone, FirstName, GenderTypeID, HireDate, HomePhone, IsHourly, IsRehirable, LaborerID, Languages, LastName, LocationID, MiddleName, MobilityTypeID, Name, Number, OfficePhone, PlanID, PositionDate, PositionID, ReferenceID, ReviewDate, Salary, SeparationDate, StatusID, SupervisorEmployeeID, TaxNumber, VeteranTypeID, W4StatusID, ZipCode))
        Next
        Return alToReturn
    End Function

    ''' <summary>
    ''' The result is the row count of an unfiltered SELECT *, so the whole table is loaded just to
    ''' count it; an empty table gives 0.
    ''' </summary>
    Public Function Count() As Integer

        Dim sSQL As New StringBuilder
        sSQL.Append("SELECT * FROM [MobilityTypes]")
        Dim dt As DataTable = AccessDb.GetDataTable(sSQL.ToString)
        Return dt.Rows.Count

    End Function

End Class
#End Region


#Region " PermissionDAO "
''' <summary>
''' Provides data access for Permission business objects.
''' </summary>
Public Class PermissionDAO

    ''' <summary>
    ''' PermissionDAO also declares no fields, so each call is independent of the others.
    ''' </summary>
    Public Sub New()
        InitializeClass()
    End Sub

    Private Sub InitializeClass()

    End Sub

    ''' <summary>
    ''' As in MobilityTypeDAO, a missing PermissionID yields Nothing rather than an exception, and
    ''' each of the five Allow flags is read through NullToBool.
    ''' </summary>
    Public Function GetByPrimaryKey(ByVal PermissionID As Integer) As Permission

        'Sql example:
        'SELECT * FROM [Permissions] WHERE  [PermissionID]=1
        Dim sSQL As New StringBuilder
        sSQL.Append("SELECT * FROM [Permissions] WHERE ")
        sSQL.Append(" [PermissionID]=" & PermissionID.ToString)
        Dim dt As DataTable = AccessDb.GetDataTable(sSQL.ToString)
        Dim dr As DataRow = Nothing
        ' Guards Rows(0) against an empty result.
        If dt.Rows.Count = 0 Then Return Nothing
        dr = dt.Rows(0)
        Dim biz As New Permission
        'Fill all properties of Permission business object. All FK's and PK fill in here.
        biz.PermissionID = dbUtility.NullToZero(dr("PermissionID"))
        biz.AllowCreate = dbUtility.NullToBool(dr("AllowCreate"))
        biz.AllowDelete = dbUtility.NullToBool(dr("AllowDelete"))
        biz.AllowReports = dbUtility.NullToBool(dr("AllowReports"))
        biz.AllowRetrieve = dbUtility.NullToBool(dr("AllowRetrieve"))
        biz.AllowUpdate = dbUtility.NullToBool(dr("AllowUpdate"))
        biz.Name = dbUtility.NullToString(dr("Name"))

        Return biz

    End Function

    ''' <summary>
    ''' WhereSQL must be a full condition without WHERE, for example [AllowDelete]=True. An empty
    ''' string makes the statement fail, and a condition with no match returns an empty list.
    ''' </summary>
    Public Function GetPermissionsWhere(ByVal WhereSQL As String) As List(Of Permission)

        Dim sSQL As New StringBuilder
        sSQL.Append("SELECT * FROM [Permissions] WHERE ")
        sSQL.Append(WhereSQL)
        Dim dt As DataTable = AccessDb.GetDataTable(sSQL.ToString)
        Dim dr As DataRow = Nothing
        Dim alToReturn As New List(Of Permission)
        Dim l As Integer
        For l = 0 To dt.Rows.Count - 1
            dr = dt.Rows(l)
            Dim biz As New Permission
            'Fill all properties of Permission business object. All FK's and PK fill in here.
            biz.PermissionID = dbUtility.NullToZero(dr("PermissionID"))
            biz.AllowCreate = dbUtility.NullToBool(dr("AllowCreate"))
            biz.AllowDelete = dbUtility.NullToBool(dr("AllowDelete"))
            biz.AllowReports = dbUtility.NullToBool(dr("AllowReports"))
            biz.AllowRetrieve = dbUtility.NullToBool(dr("AllowRetrieve"))
            biz.AllowUpdate = dbUtility.NullToBool(dr("AllowUpdate"))
            biz.Name = dbUtility.NullToString(dr("Name"))

            alToReturn.Add(biz)
        Next

        Return alToReturn

    End Function

    ''' <summary>
    ''' Uses the same WhereSQL rule as GetPermissionsWhere, with each row copied field by field into
    ''' a new typed PermissionRow.
    ''' </summary>
    Public Function GetPermissionTableWhere(ByVal WhereSQL As String) As Schema.PermissionTable

        Dim sSQL As New StringBuilder
        sSQL.Append("SELECT * FROM [Permissions] WHERE ")
        sSQL.Append(WhereSQL)
        Dim dt As DataTable = AccessDb.GetDataTable(sSQL.ToString)
        Dim dr As DataRow = Nothing
        Dim dt2 As New Schema.PermissionTable
        Dim dr2 As Schema.PermissionRow = Nothing
        Dim l As Integer
        For l = 0 To dt.Rows.Count - 1
            dr = dt.Rows(l)
            ' The row is created detached and becomes part of dt2 only through AddPermissionRow,
            ' once all seven fields are set.
            dr2 = dt2.NewPermissionRow
            'Fill all properties of Permission business object. All FK's and PK fill in here.
            dr2.PermissionID = dbUtility.NullToZero(dr("PermissionID"))
            dr2.AllowCreate = dbUtility.NullToBool(dr("AllowCreate"))
            dr2.AllowDelete = dbUtility.NullToBool(dr("AllowDelete"))
            dr2.AllowReports = dbUtility.NullToBool(dr("AllowReports"))
            dr2.AllowRetrieve = dbUtility.NullToBool(dr("AllowRetrieve"))
            dr2.AllowUpdate = dbUtility.NullToBool(dr("AllowUpdate"))
            dr2.Name = dbUtility.NullToString(dr("Name"))

            dt2.AddPermissionRow(dr2)
        Next

        Return dt2

    End Function

    ''' <summary>
    ''' Reads [Permissions] with no filter; an empty table gives an empty list.
    ''' </summary>
    Public Function GetAllPermissions() As List(Of Permission)

        Dim sSQL As New StringBuilder
        sSQL.Append("SELECT * FROM [Permissions]")
        Dim dt As DataTable = AccessDb.GetDataTable(sSQL.ToString)
        Dim dr As DataRow = Nothing
        Dim alToReturn As New List(Of Permission)
        Dim l As Integer
        For l = 0 To dt.Rows.Count - 1
            dr = dt.Rows(l)
            Dim biz As New Permission
            'Fill all properties of Permission business object. All FK's and PK fill in here.
            biz.PermissionID = dbUtility.NullToZero(dr("PermissionID"))
            biz.AllowCreate = dbUtility.NullToBool(dr("AllowCreate"))
            biz.AllowDelete = dbUtility.NullToBool(dr("AllowDelete"))
            biz.AllowReports = dbUtility.NullToBool(dr("AllowReports"))
            biz.AllowRetrieve = dbUtility.NullToBool(dr("AllowRetrieve"))
            biz.AllowUpdate = dbUtility.NullToBool(dr("AllowUpdate"))
            biz.Name = dbUtility.NullToString(dr("Name"))

            alToReturn.Add(biz)
        Next

        Return alToReturn

    End Function

    ''' <summary>
    ''' Name must not be Nothing, since ToString is called on it. PermissionID is not in the column
    ''' list, and the value returned is AccessDb.Insert's result passed through CInt.
    ''' </summary>
    Public Function Insert(ByVal biz As Permission) As Integer
        Dim sSQL As New StringBuilder
        sSQL.Append("INSERT INTO [Permissions] ( ")
        sSQL.Append("[AllowCreate], ")
        sSQL.Append("[AllowDelete], ")
        sSQL.Append("[AllowReports], ")
        sSQL.Append("[AllowRetrieve], ")
        sSQL.Append("[AllowUpdate], ")
        sSQL.Append("[Name] ")
        sSQL.Append(") VALUES ( ")
        ' Boolean.ToString gives True or False regardless of culture, and Access SQL reads both as
        ' boolean keywords, so a set AllowCreate is written unquoted as True. The empty strings
        ' around it add nothing.
        sSQL.Append("" & biz.AllowCreate.ToString & "")
        sSQL.Append(", ")
        sSQL.Append("" & biz.AllowDelete.ToString & "")
        sSQL.Append(", ")
        sSQL.Append("" & biz.AllowReports.ToString & "")
        sSQL.Append(", ")
        sSQL.Append("" & biz.AllowRetrieve.ToString & "")
        sSQL.Append(", ")
        sSQL.Append("" & biz.AllowUpdate.ToString & "")
        sSQL.Append(", ")
        ' Name is written last as a double-quoted literal with embedded double quotes doubled,
        ' matching its place at the end of the column list above.
        sSQL.Append(""""c & biz.Name.ToString.Replace("""", """""") & """"c)
        sSQL.Append(")")
        Return CInt(AccessDb.Insert(sSQL.ToString, True))
    End Function

    ''' <summary>
    ''' All six non-key columns are rewritten from biz, so a caller changing one flag must pass an
    ''' object whose other fields already hold the stored values, or those values are overwritten.
    ''' </summary>
    Public Sub Update(ByVal biz As Permission)
        Dim sSQL As New StringBuilder
        sSQL.Append("UPDATE [Permissions] ")
        sSQL.Append(" SET ")
        ' Flags are written bare as True or False, the same form Insert uses.
        sSQL.Append(" [AllowCreate]=" & biz.AllowCreate.ToString & ", ")
        sSQL.Append(" [AllowDelete]=" & biz.AllowDelete.ToString & ", ")
        sSQL.Append(" [AllowReports]=" & biz.AllowReports.ToString & ", ")
        sSQL.Append(" [AllowRetrieve]=" & biz.AllowRetrieve.ToString & ", ")
        sSQL.Append(" [AllowUpdate]=" & biz.AllowUpdate.ToString & ", ")
        sSQL.Append(" [Name]=""" & biz.Name.ToString.Replace("""", """""") & """ ")
        ' biz.PermissionID only picks the row, so the statement changes whichever row has that id,
        ' or none.
        sSQL.Append(" WHERE [PermissionID]=" & biz.PermissionID.ToString)
        AccessDb.Update(sSQL.ToString)
    End Sub

    ''' <summary>
    ''' The bare Throw rethrows with the original stack trace, so callers see the same exception as
    ''' without the Try.
    ''' </summary>
    Public Sub Delete(ByVal PermissionID As Integer)
        Try
            Dim sSQL As New StringBuilder
            sSQL.Append("DELETE * FROM [Permissions] WHERE ")
            sSQL.Append(" [PermissionID]=" & PermissionID.ToString)
            AccessDb.GetDataTable(sSQL.ToString)
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Removes every [Permissions] row the condition matches, under the same WhereSQL rule as
    ''' GetPermissionsWhere.
    ''' </summary>
    Public Sub DeleteWhere(ByVal WhereSQL As String)
        Dim sSQL As New StringBuilder
        sSQL.Append("DELETE * FROM [Permissions] WHERE ")
        sSQL.Append(WhereSQL)
        AccessDb.GetDataTable(sSQL.ToString)
    End Sub

    ''' <summary>
    ''' Only biz.PermissionID is read, and the [Users] rows whose PermissionID equals it are
    ''' returned. A permission with no users gives an empty list.
    ''' </summary>
    Public Function GetUsers(ByVal biz As Permission) As List(Of User)

        Dim sSQL As New StringBuilder
        sSQL.Append("SELECT * FROM [Users] ")
        sSQL.Append(" WHERE ")
        sSQL.Append(" [Users].[PermissionID]=" & biz.PermissionID.ToString)
        Dim dt As DataTable = AccessDb.GetDataTable(sSQL.ToString)
        Dim alToReturn As New List(Of User)
            ' These are declared once and overwritten for every row. Each is set from the current
            ' row before use, so nothing carries over between users.
            Dim DateStamp As DateTime, IsDisabled As Boolean, Name As String, PermissionID As Integer, RoleID As Integer, UserID As Integer
        Dim l As Integer
        Dim dr As DataRow = Nothing
        For l = 0 To dt.Rows.Count - 1
            dr = dt.Rows(l)
            UserID = dbUtility.NullToZero(dr("UserID"))
            DateStamp = dbUtility.NullToDate(dr("DateStamp"))
            IsDisabled = dbUtility.NullToBool(dr("IsDisabled"))
            Name = dbUtility.NullToString(dr("Name"))
            PermissionID = dbUtility.NullToZero(dr("PermissionID"))
            RoleID = dbUtility.NullToZero(dr("RoleID"))
            ' User's constructor takes its values by position, with UserID first. Three of them
            ' are Integers, so their order must match the constructor's parameters or the ids land
            ' in the wrong fields.
            alToReturn.Add(New User(UserID, DateStamp, IsDisabled, Name, PermissionID, RoleID))
        Next
        Return alToReturn
    End Function

    ''' <summary>
    ''' Counts by loading all [Permissions] rows and reading the row count; an empty table gives 0.
    ''' </summary>
    Public Function Count() As Integer

        Dim sSQL As New StringBuilder
        sSQL.Append("SELECT * FROM [Permissions]")
        Dim dt As DataTable = AccessDb.GetDataTable(sSQL.ToString)
        Return dt.Rows.Count

    End Function

End Class
#End Region


End Namespace
