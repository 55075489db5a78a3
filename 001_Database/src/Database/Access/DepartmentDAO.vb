Imports System.Text
Imports System.Data.OleDb
Imports System.Xml.XPath
Imports System.Xml.Serialization


Imports Common.Business
Imports Schema


Namespace Database.Access

    ''' <summary>
    ''' Maps the Departments table of an Access database to business objects and back by building
    ''' SQL text and passing it to AccessDb. Reads go through AccessDb.GetDataTable, and each field
    ''' is copied through dbUtility helpers into Department objects, a typed Schema.DepartmentTable,
    ''' or child Application, Employee and Succession objects keyed on DepartmentID. Writes build
    ''' INSERT, UPDATE and DELETE statements with the values embedded directly as literals. The
    ''' class holds no state between calls, so its methods can be called in any order on one
    ''' instance.
    ''' </summary>
    Public Class DepartmentDAO


''' <summary>
''' Construction only calls InitializeClass, which has an empty body, so a new instance needs no
''' setup before use.
''' </summary>
Public Sub New()
	InitializeClass
End Sub


Private Sub InitializeClass()

End Sub


' index methods

Public Function GetByPrimaryKey( ByVal DepartmentID As integer) As Common.Business.Department

	' The key is an Integer, so its ToString gives only digits and is concatenated unquoted; e.g.
	' 7 yields "SELECT * FROM [Departments] WHERE  [DepartmentID]=7".
	Dim sql As New StringBuilder
		sql.Append("SELECT * FROM [Departments] WHERE ")

		sql.Append(" [DepartmentID]=" & DepartmentID.ToString)

    Dim t As DataTable = AccessDb.GetDataTable(sql.ToString)

    Dim r As DataRow = Nothing
    ' Only the first row is read. If no department has that ID, the Rows(0) indexer throws instead
    ' of the method returning Nothing.
    r = t.Rows(0)

    Dim biz As New Common.Business.Department

    ' Each column passes through the dbUtility helper that matches its property's type before
    ' assignment. The column names must match the table exactly, or the DataRow indexer throws.
    biz.DepartmentID = dbUtility.NullToZero(r("DepartmentID"))
	biz.Description = dbUtility.NullToString(r("Description"))
	biz.LocationID = dbUtility.NullToZero(r("LocationID"))
	biz.Name = dbUtility.NullToString(r("Name"))
	biz.ParentID = dbUtility.NullToZero(r("ParentID"))

    Return biz

End Function

''' <summary>
''' WhereSQL is appended verbatim after "WHERE ", so the caller supplies a complete condition with
''' its own quoting, e.g. "[ParentID]=3". An empty string leaves a bare WHERE, which is not valid
''' SQL.
''' </summary>
Public Function GetDepartmentsWhere(ByVal WhereSQL As String) As List(Of Common.Business.Department)

	Dim sql As New StringBuilder
		sql.Append("SELECT * FROM [Departments] WHERE ")

		sql.Append(WhereSQL)

	Dim t As DataTable = AccessDb.GetDataTable(sql.ToString)

    Dim r As DataRow = Nothing

    Dim biz As Common.Business.Department
    Dim bizColl As New List(Of Common.Business.Department)

    Dim rowCount As Integer = 0
    ' Rows are copied in the order the table returns them. An empty result gives an empty list,
    ' not Nothing.
    While rowCount < t.Rows.Count
        r = t.Rows(rowCount)
        biz = New Common.Business.Department

        biz.DepartmentID = dbUtility.NullToZero(r("DepartmentID"))
        biz.Description = dbUtility.NullToString(r("Description"))
		biz.LocationID = dbUtility.NullToZero(r("LocationID"))
		biz.Name = dbUtility.NullToString(r("Name"))
		biz.ParentID = dbUtility.NullToZero(r("ParentID"))

    ' Incrementing before Add has no effect on the result, because biz already refers to this
    ' row's object and is replaced with a new one on the next pass.
    rowCount += 1
        bizColl.Add(biz)
End While

        Return bizColl

End Function


''' <summary>
''' Runs the same query as GetDepartmentsWhere, but the results go into the typed
''' Schema.DepartmentTable instead of a list of business objects.
''' </summary>
Public Function GetDepartmentTableWhere(ByVal WhereSQL As String) As Schema.DepartmentTable

Dim sql As New StringBuilder
		sql.Append("SELECT * FROM [Departments] WHERE ")

		sql.Append(WhereSQL)

	Dim t As DataTable = AccessDb.GetDataTable(sql.ToString)

    Dim r As DataRow = Nothing

    Dim schemaTable As New Schema.DepartmentTable
    Dim schemaRow As Schema.DepartmentRow = Nothing

    Dim rowCount As Integer = 0
    While rowCount < t.Rows.Count
        r = t.Rows(rowCount)
        ' NewDepartmentRow creates a row with the table's schema that is not yet part of the
        ' table. It only appears in the result once AddDepartmentRow is called below.
        schemaRow = schemaTable.NewDepartmentRow

        schemaRow.DepartmentID = dbUtility.NullToZero(r("DepartmentID"))
        schemaRow.Description = dbUtility.NullToString(r("Description"))
		schemaRow.LocationID = dbUtility.NullToZero(r("LocationID"))
		schemaRow.Name = dbUtility.NullToString(r("Name"))
		schemaRow.ParentID = dbUtility.NullToZero(r("ParentID"))

        ' Rows added this way have RowState Added, because they are built by hand rather than
        ' filled from the database.
        schemaTable.AddDepartmentRow(schemaRow)
        rowCount += 1
    End While

    Return schemaTable

End Function

''' <summary>
''' There is no WHERE clause, so every department is loaded; otherwise the mapping matches
''' GetDepartmentsWhere.
''' </summary>
Public Function GetAllDepartments() As List(Of Common.Business.Department)

	Dim sql As New StringBuilder
		sql.Append("SELECT * FROM [Departments]")

	Dim t As DataTable = AccessDb.GetDataTable(sql.ToString)

    Dim r As DataRow = Nothing

    Dim biz As Common.Business.Department
    Dim bizColl As New List(Of Common.Business.Department)

    Dim rowCount As Integer = 0
    While rowCount < t.Rows.Count
        r = t.Rows(rowCount)
        biz = New Common.Business.Department

        biz.DepartmentID = dbUtility.NullToZero(r("DepartmentID"))
        biz.Description = dbUtility.NullToString(r("Description"))
		biz.LocationID = dbUtility.NullToZero(r("LocationID"))
		biz.Name = dbUtility.NullToString(r("Name"))
		biz.ParentID = dbUtility.NullToZero(r("ParentID"))

    rowCount += 1
        bizColl.Add(biz)
End While

        Return bizColl

End Function

' insert methods

Public Function Insert( ByVal biz As Common.Business.Department) As Integer

	' DepartmentID is not in the column list, so biz.DepartmentID is not written by the insert.
	Dim sql As New StringBuilder
	sql.Append("INSERT INTO [Departments] ( ")

	sql.Append("[Description], ")
	sql.Append("[LocationID], ")
	sql.Append("[Name], ")
	sql.Append("[ParentID] ")

	sql.Append(") VALUES ( ")


		' Text values are wrapped in double quotes, with each embedded double quote doubled; e.g.
		' Name R"D becomes "R""D". Description and Name must not be Nothing, because ToString is
		' called on them.
		sql.Append(""""c & biz.Description.ToString.Replace("""", """""") & """"c)

		sql.Append(", ")

		' Numeric IDs are written as quoted literals; e.g. LocationID 5 becomes '5'.
		sql.Append("'"c & biz.LocationID.ToString & "'"c)

		sql.Append(", ")

		sql.Append(""""c & biz.Name.ToString.Replace("""", """""") & """"c)

		sql.Append(", ")

		sql.Append("'"c & biz.ParentID.ToString & "'"c)


    sql.Append(")")

	' The result is whatever AccessDb.Insert returns for this statement with the True argument.
	Return AccessDb.Insert(sql.ToString, True)

End Function

 
' update methods

Public Sub Update( ByVal biz As Common.Business.Department)

	Dim sql As New StringBuilder
	sql.Append("UPDATE [Departments] ")
	sql.Append(" SET ")
	
		' All four data columns are overwritten from biz, using the same quoting as Insert. A
		' caller changing one field must therefore start from a fully loaded record, or the other
		' columns are replaced with whatever biz holds.
		sql.Append(" [Description]=""" & biz.Description.ToString.Replace("""", """""") & """, ")
		sql.Append(" [LocationID]='" & biz.LocationID.ToString & "', ")
		sql.Append(" [Name]=""" & biz.Name.ToString.Replace("""", """""") & """, ")
		sql.Append(" [ParentID]='" & biz.ParentID.ToString & "' ")
	
	' Only the row whose DepartmentID equals biz.DepartmentID is targeted.
	sql.Append(" WHERE [DepartmentID]=" & biz.DepartmentID.ToString)

	AccessDb.Update(sql.ToString)

End Sub


' delete methods

Public Sub Delete( ByVal DepartmentID As integer)
    Try
        Dim sql As New StringBuilder
        sql.Append("DELETE * FROM [Departments] WHERE ")

        sql.Append(" [DepartmentID]=" & DepartmentID.ToString)

        ' The DELETE statement is executed through GetDataTable, and the returned DataTable is
        ' discarded.
        AccessDb.GetDataTable(sql.ToString)
    Catch ex As Exception
        ' Throw with no argument rethrows the original exception with its stack trace, so the
        ' caller sees the failure from AccessDb unchanged.
        Throw
    End Try

End Sub

Public Sub DeleteWhere(ByVal WhereSQL As String)

    Dim sql As New StringBuilder
    sql.Append("DELETE * FROM [Departments] WHERE ")

    ' As with the read methods, WhereSQL is appended verbatim, and every row matching it is
    ' removed.
    sql.Append(WhereSQL)

    AccessDb.GetDataTable(sql.ToString)

End Sub

' relationship methods

Public Function GetApplications(ByVal biz As Common.Business.Department) As List(Of Common.Business.Application)

    Dim sql As New StringBuilder
	sql.Append("SELECT * FROM [Applications] ")
	sql.Append(" WHERE ")
    ' Children are matched only on DepartmentID, so biz needs just that property set; e.g. a
    ' Department from GetByPrimaryKey(4) yields the applications whose DepartmentID is 4.
    sql.Append(" [Applications].[DepartmentID]=" & biz.DepartmentID.ToString)

    Dim t As DataTable = AccessDb.GetDataTable(sql.ToString)

    Dim children As New List(Of Common.Business.Application)
    Dim rowCount As Integer = 0

    While rowCount < t.Rows.Count
		Dim r As DataRow = t.Rows(rowCount)
		Dim vApplicationID As Integer = dbUtility.NullToZero(r("ApplicationID"))
		Dim vApplicantID As Integer = dbUtility.NullToZero(r("ApplicantID"))
		Dim vDateStamp As Date = dbUtility.NullToDate(r("DateStamp"))
		Dim vDepartmentID As Integer = dbUtility.NullToZero(r("DepartmentID"))
		Dim vPositionID As Integer = dbUtility.NullToZero(r("PositionID"))

       ' Values are passed positionally, so this order must match the parameter order of the
       ' Application constructor.
       children.Add( new Common.Business.Application(vApplicationID,vApplicantID,vDateStamp,vDepartmentID,vPositionID))
        rowCount += 1
    End While

    Return children

End Function	

Public Function GetEmployees(ByVal biz As Common.Business.Department) As List(Of Common.Business.Employee)

    Dim sql As New StringBuilder
	sql.Append("SELECT * FROM [Employees] ")
	sql.Append(" WHERE ")
    sql.Append(" [Employees].[DepartmentID]=" & biz.DepartmentID.ToString)

    Dim t As DataTable = AccessDb.GetDataTable(sql.ToString)

    Dim children As New List(Of Common.Business.Employee)
    Dim rowCount As Integer = 0

    While rowCount < t.Rows.Count
		Dim r As DataRow = t.Rows(rowCount)
		Dim vEmployeeID As Integer = dbUtility.NullToZero(r("EmployeeID"))
		Dim vAddress1 As String = dbUtility.NullToString(r("Address1"))
		Dim vAddress2 As String = dbUtility.NullToString(r("Address2"))
		Dim vAddress3 As String = dbUtility.NullToString(r("Address3"))
		Dim vBirthDate As Date = dbUtility.NullToDate(r("BirthDate"))
		Dim vBonusPercent As Integer = dbUtility.NullToZero(r("BonusPercent"))
		Dim vCellPhone As String = dbUtility.NullToString(r("CellPhone"))
		Dim vCityID As Integer = dbUtility.NullToZero(r("CityID"))
		Dim vCodeID As Integer = dbUtility.NullToZero(r("CodeID"))
		Dim vComments As String = dbUtility.NullToString(r("Comments"))
		Dim vDateStamp As Date = dbUtility.NullToDate(r("DateStamp"))
		Dim vDegrees As String = dbUtility.NullToString(r("Degrees"))
		Dim vDepartmentID As Integer = dbUtility.NullToZero(r("DepartmentID"))
		Dim vDistrictID As Integer = dbUtility.NullToZero(r("DistrictID"))
		Dim vEmail1 As String = dbUtility.NullToString(r("Email1"))
		Dim vEmail2 As String = dbUtility.NullToString(r("Email2"))
		Dim vExemptions As Integer = dbUtility.NullToZero(r("Exemptions"))
		Dim vFaxPhone As String = dbUtility.NullToString(r("FaxPhone"))
		Dim vFirstName As String = dbUtility.NullToString(r("FirstName"))
		Dim vGenderTypeID As Integer = dbUtility.NullToZero(r("GenderTypeID"))
		Dim vHireDate As Date = dbUtility.NullToDate(r("HireDate"))
		Dim vHomePhone As String = dbUtility.NullToString(r("HomePhone"))
		Dim vIsHourly As Boolean = dbUtility.NullToBool(r("IsHourly"))
		Dim vIsRehirable As Boolean = dbUtility.NullToBool(r("IsRehirable"))
		Dim vLaborerID As Integer = dbUtility.NullToZero(r("LaborerID"))
		Dim vLanguages As String = dbUtility.NullToString(r("Languages"))
		Dim vLastName As String = dbUtility.NullToString(r("LastName"))
		Dim vLocationID As Integer = dbUtility.NullToZero(r("LocationID"))
		Dim vMiddleName As String = dbUtility.NullToString(r("MiddleName"))
		Dim vMobilityTypeID As Integer = dbUtility.NullToZero(r("MobilityTypeID"))
		Dim vName As String = dbUtility.NullToString(r("Name"))
		Dim vNumber As String = dbUtility.NullToString(r("Number"))
		Dim vOfficePhone As String = dbUtility.NullToString(r("OfficePhone"))
		Dim vPlanID As Integer = dbUtility.NullToZero(r("PlanID"))
		Dim vPositionDate As Date = dbUtility.NullToDate(r("PositionDate"))
		Dim vPositionID As Integer = dbUtility.NullToZero(r("PositionID"))
		Dim vReferenceID As Integer = dbUtility.NullToZero(r("ReferenceID"))
		Dim vReviewDate As Date = dbUtility.NullToDate(r("ReviewDate"))
		' Salary is declared Double but is read through the same helper as the integer columns.
		Dim vSalary As Double = dbUtility.NullToZero(r("Salary"))
		Dim vSeparationDate As Date = dbUtility.NullToDate(r("SeparationDate"))
		Dim vStatusID As Integer = dbUtility.NullToZero(r("StatusID"))
		Dim vSupervisorEmployeeID As Integer = dbUtility.NullToZero(r("SupervisorEmployeeID"))
		Dim vTaxNumber As String = dbUtility.NullToString(r("TaxNumber"))
		Dim vVeteranTypeID As Integer = dbUtility.NullToZero(r("VeteranTypeID"))
		Dim vW4StatusID As Integer = dbUtility.NullToZero(r("W4StatusID"))
		Dim vZipCode As String = dbUtility.NullToString(r("ZipCode"))

       ' The same positional rule applies here: a column added to Employee needs a matching read
       ' above and an argument in the same position in this call.
       children.Add( new Common.Business.Employee(vEmployeeID,vAddress1,vAddress2,vAddress3,vBirthDate,vBonusPercent,vCellPhone,vCityID,vCodeID,vComments,vDateStamp,vDegrees,vDepartmentID,vDistrictID,vEmail1,vEmail2,vExemptions,vFaxPhone,vFirstName,vGenderTypeID,vHireDate,vHomePhone,vIsHourly,vIsRehirable,vLaborerID,vLanguages,vLastName,vLocationID,vMiddleName,vMobilityTypeID,vName,vNumber,vOfficePhone,vPlanID,vPositionDate,vPositionID,vReferenceID,vReviewDate,vSalary,vSeparationDate,vStatusID,vSupervisorEmployeeID,vTaxNumber,vVeteranTypeID,vW4StatusID,vZipCode))
        rowCount += 1
    End While

    Return children

End Function	

Public Function GetSuccessions(ByVal biz As Common.Business.Department) As List(Of Common.Business.Succession)

    Dim sql As New StringBuilder
	sql.Append("SELECT * FROM [Successions] ")
	sql.Append(" WHERE ")
    sql.Append(" [Successions].[DepartmentID]=" & biz.DepartmentID.ToString)

    Dim t As DataTable = AccessDb.GetDataTable(sql.ToString)

    Dim children As New List(Of Common.Business.Succession)
    Dim rowCount As Integer = 0

    While rowCount < t.Rows.Count
		Dim r As DataRow = t.Rows(rowCount)
		Dim vSuccessionID As Integer = dbUtility.NullToZero(r("SuccessionID"))
		Dim vDateStamp As Date = dbUtility.NullToDate(r("DateStamp"))
		Dim vDepartmentID As Integer = dbUtility.NullToZero(r("DepartmentID"))
		Dim vEligibilityDate As Date = dbUtility.NullToDate(r("EligibilityDate"))
		Dim vEmployeeID As Integer = dbUtility.NullToZero(r("EmployeeID"))
		Dim vLocationID As Integer = dbUtility.NullToZero(r("LocationID"))
		Dim vPositionID As Integer = dbUtility.NullToZero(r("PositionID"))
		Dim vProbability As Integer = dbUtility.NullToZero(r("Probability"))
		Dim vRisk As Integer = dbUtility.NullToZero(r("Risk"))

       ' The Succession constructor also takes its arguments by position, in the order the values
       ' are read above.
       children.Add( new Common.Business.Succession(vSuccessionID,vDateStamp,vDepartmentID,vEligibilityDate,vEmployeeID,vLocationID,vPositionID,vProbability,vRisk))
        rowCount += 1
    End While

    Return children

End Function	


''' <summary>
''' The count is taken by loading every department row and counting them in memory; e.g. 40
''' departments means 40 rows fetched to return 40.
''' </summary>
Public Function Count() As Integer

	Dim sql As New StringBuilder
		sql.Append("SELECT * FROM [Departments]")

	Dim t As DataTable = AccessDb.GetDataTable(sql.ToString)


    Return t.Rows.Count

End Function


End Class

End Namespace
