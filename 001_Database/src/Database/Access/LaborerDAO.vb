Imports System
Imports System.Data
Imports System.Text
Imports Common.Business
Imports Schema
Imports Microsoft.VisualBasic

Namespace Database.Access
	''' <summary>
	''' LaborerDAO.
	''' </summary>
	Public Class LaborerDAO
#Region "Constructor"
		''' <summary>
		''' Creates an instance of the <see cref="LaborerDAO"/> class.
		''' </summary>
        Public Sub New()
            ' InitializeClass has an empty body, so construction sets no state; each method builds
            ' its own SQL text and passes it to the shared AccessDb helpers, so calls can be made
            ' in any order.
            Me.InitializeClass()
        End Sub 'New
#End Region 'Constructor

#Region "InitializeClass"
		''' <summary>
		''' Initalizes the class upon construction
        ''' NOTE: Called from Constructor ONLY.
		''' </summary>
		Private Sub InitializeClass()

		End Sub 'InitializeClass
#End Region 'InitializeClass

#Region "GetByPrimaryKey"
		''' <summary>
		''' Gets a database record and returns an Business instance for the matching primary key.
		''' </summary>
		''' <param name="LaborerID">LaborerID (Primary Key)</param>
		''' <returns>Laborer</returns> 
		Public Function GetByPrimaryKey(ByVal LaborerID As Integer) As Laborer
			Dim sql As New StringBuilder
			sql.Append("SELECT * FROM [Laborers] WHERE ")
			' LaborerID is an Integer, so ToString yields plain digits and the key needs no
			' quoting; for example, 7 gives SELECT * FROM [Laborers] WHERE  [LaborerID]=7.
			sql.Append(" [LaborerID]=" & LaborerID.ToString)

			Dim dt As DataTable = AccessDb.GetDataTable(sql.ToString)
			Dim dr As DataRow = Nothing

			' Only the first row is read; if no record matched, the table has no rows and indexing
			' row 0 throws instead of returning Nothing.
			dr = dt.Rows(0)

			Dim biz As New Laborer
			' CInt narrows the numeric result of NullToZero to Integer, rounding halves to the
			' nearest even value and throwing OverflowException when the value is outside the
			' Integer range.
			biz.LaborerID = CInt(dbUtility.NullToZero(dr("LaborerID")))
			biz.Name = dbUtility.NullToString(dr("Name"))
			Return biz
		End Function 'GetByPrimaryKey
#End Region 'GetByPrimaryKey

#Region "GetLaborersWhere"
		''' <summary>
		''' Gets a collection of Laborer instances
		''' using a custom where clause.
		''' </summary>
		''' <param name="WhereSQL">WhereSQL</param>
		''' <returns>List(Of Laborer)</returns> 
		Public Function GetLaborersWhere(ByVal WhereSQL As String) As List(Of Laborer)
			Dim sql As New StringBuilder
			sql.Append("SELECT * FROM [Laborers] WHERE ")
			' WhereSQL is appended verbatim after WHERE, so the caller supplies the whole
			' condition text; for example, [Name]='Smith' produces SELECT * FROM [Laborers] WHERE
			' [Name]='Smith'.
			sql.Append(WhereSQL)

			Dim dt As DataTable = AccessDb.GetDataTable(sql.ToString)
			Dim dr As DataRow = Nothing
			Dim i As Integer = 0

			Dim col As New List(Of Laborer)

			' When the query returns no rows the bounds are 0 To -1, the loop body never runs, and
			' an empty list is returned rather than Nothing.
			For i = 0 To dt.Rows.Count - 1
				dr = dt.Rows(i)
				Dim biz As New Laborer

				' A new Laborer is created on every pass, so each list entry is a separate object
				' filled only from its own row.
				biz.LaborerID = CInt(dbUtility.NullToZero(dr("LaborerID")))
				biz.Name = dbUtility.NullToString(dr("Name"))
				col.Add(biz)
			Next
			Return col
		End Function 'GetLaborersWhere
#End Region 'GetLaborersWhere

#Region "GetLaborerTableWhere"
		''' <summary>
		''' Gets a Schema.LaborerTable from the database with
		''' addition where clause search criteria provided.
		''' </summary>
		''' <param name="WhereSQL">WhereSQL</param>
		''' <returns>Schema.LaborerTable</returns>
		Public Function GetLaborerTableWhere(ByVal WhereSQL As String) As LaborerTable
			Dim sql As New StringBuilder
			sql.Append("SELECT * FROM [Laborers] WHERE ")
			sql.Append(WhereSQL)

			Dim dt As DataTable = AccessDb.GetDataTable(sql.ToString)
			Dim dr As DataRow = Nothing
			Dim i As Integer = 0

			Dim table As New Schema.LaborerTable
			Dim row As Schema.LaborerRow = Nothing

			For i = 0 To dt.Rows.Count - 1
				dr = dt.Rows(i)
				' NewGrantRow-style creation gives a row with the table's schema; it belongs to
				' the table only after AddLaborerRow, so the fields are set first and the row is
				' added last.
				row = table.NewLaborerRow
				row.LaborerID = CInt(dbUtility.NullToZero(dr("LaborerID")))
				row.Name = dbUtility.NullToString(dr("Name"))
				table.AddLaborerRow(row)
			Next
			Return table
		End Function 'GetLaborerTableWhere
#End Region 'GetLaborerTableWhere

#Region "GetAllLaborers"
		''' <summary>
		''' Gets all Laborer instances.
		''' </summary>
		''' <returns>Laborer</returns> 
		Public Function GetAllLaborers() As List(Of Laborer)
			Dim sql As New StringBuilder
			' No WHERE clause is used, so every row in Laborers is loaded into memory before
			' conversion.
			sql.Append("SELECT * FROM [Laborers]")

			Dim dt As DataTable = AccessDb.GetDataTable(sql.ToString)
			Dim dr As DataRow = Nothing
			Dim i As Integer = 0
			Dim col As New List(Of Laborer)

			For i = 0 To dt.Rows.Count - 1
				dr = dt.Rows(i)
				Dim biz As New Laborer

				biz.LaborerID = CInt(dbUtility.NullToZero(dr("LaborerID")))
				biz.Name = dbUtility.NullToString(dr("Name"))
				col.Add(biz)
			Next
			Return col
		End Function 'GetAllLaborers
#End Region 'GetAllLaborers

#Region "Insert"
		''' <summary>
		''' Inserts a database record and an Business object.
		''' </summary>
		''' <param name="biz">Laborer Object</param>
        ''' <returns>Primary Key of the Inserted Record.</returns> 
        Public Function Insert(ByVal biz As Laborer) As Int32
            Dim sql As New StringBuilder
            sql.Append("INSERT INTO [Laborers] ( ")
            ' LaborerID is left out of the column list, so the database assigns the key and only
            ' Name is written.
            sql.Append("[Name] ")
            sql.Append(") VALUES ( ")
            ' Name is wrapped in double quotes and each embedded double quote is doubled; for
            ' example, Al "Big" Smith becomes "Al ""Big"" Smith". Name must not be Nothing,
            ' because ToString is called on it.
            sql.Append("""" & biz.Name.ToString.Replace("""", """""") & """")
            sql.Append(")")

            ' The value returned by AccessDb.Insert is converted with CInt and handed back as the
            ' key of the new record.
            Return CInt(AccessDb.Insert(sql.ToString, True))
        End Function 'Insert
#End Region 'Insert

#Region "Update"
		''' <summary>
		''' Updates a database record from an Business instance.
		''' </summary>
        ''' <param name="biz">Laborer instance to Update</param> 
        Public Sub Update(ByVal biz As Laborer)
            Dim sql As New StringBuilder
            sql.Append("UPDATE [Laborers] ")
            sql.Append(" SET ")
            ' Same quoting as Insert: embedded double quotes are doubled so the value stays a
            ' single string literal.
            sql.Append(" [Name]=""" & biz.Name.ToString.Replace("""", """""") & """ ")
            ' Only the row whose LaborerID equals the object's key is changed; a key that matches
            ' no row leaves the table unchanged.
            sql.Append(" WHERE [LaborerID]=" & biz.LaborerID.ToString)

            AccessDb.Update(sql.ToString)
        End Sub 'Update
#End Region 'Update

#Region "Delete 1 Template"
		''' <summary>
		''' Deletes a Business object from the database.
		''' </summary>
		''' <param name="LaborerID">LaborerID (Primary Key)</param>
        Public Sub Delete(ByVal LaborerID As Integer)
            Try
                Dim sql As New StringBuilder
                sql.Append("DELETE * FROM [Laborers] WHERE ")
                sql.Append(" [LaborerID]=" & LaborerID.ToString)

                ' The DELETE statement is run through GetDataTable and the returned table is
                ' discarded.
                AccessDb.GetDataTable(sql.ToString)

            Catch e As System.Exception
                ' Throw without an argument rethrows the caught exception unchanged, so callers
                ' see the original error and stack trace.
                Throw
            End Try
        End Sub 'Delete1
#End Region 'Delete 1 Template

#Region "Delete 2 DeleteWhere"
		''' <summary>
		''' Deletes a Business object from the database.
		''' </summary>
		''' <param name="WhereSQL">WhereSQL</param>
        Public Sub DeleteWhere(ByVal WhereSQL As String)
            Dim sql As New StringBuilder
            sql.Append("DELETE * FROM [Laborers] WHERE ")
            ' As with the query methods, WhereSQL is appended verbatim, so its condition decides
            ' which rows are removed.
            sql.Append(WhereSQL)

            AccessDb.GetDataTable(sql.ToString)
		End Sub 'Delete2
#End Region 'Delete 2 DeleteWhere

#Region "GetChildren"
		''' <summary>
		''' Gets a collection of Employee instances
		''' related to the provided Laborer instance.
		''' </summary>
		''' <param name="biz">Laborer instance</param>
		''' <returns>List(Of Employee)</returns> 
		Public Function GetEmployees(ByVal biz As Laborer) As List(Of Employee)
			Dim sql As New StringBuilder
			sql.Append("SELECT * FROM [Employees] ")
			sql.Append(" WHERE ")
			' Employees are matched on their LaborerID column, so biz must not be Nothing and only
			' its LaborerID property is used.
			sql.Append(" [Employees].[LaborerID]=" & biz.LaborerID.ToString)

			Dim dt As DataTable = AccessDb.GetDataTable(sql.ToString)
			Dim dr As DataRow
			Dim i As Integer

			Dim col As New List(Of Employee)

			' Each row is read column by column into locals and then passed to one Employee
			' constructor call; an empty result gives an empty list.
			For i = 0 To dt.Rows.Count - 1
				dr = dt.Rows(i)
				Dim EmployeeID As Integer = CInt(dbUtility.NullToZero(dr("EmployeeID")))
				Dim Address1 As String = dbUtility.NullToString(dr("Address1"))
				Dim Address2 As String = dbUtility.NullToString(dr("Address2"))
				Dim Address3 As String = dbUtility.NullToString(dr("Address3"))
				Dim BirthDate As DateTime = dbUtility.NullToDate(dr("BirthDate"))
				Dim BonusPercent As Integer = CInt(dbUtility.NullToZero(dr("BonusPercent")))
				Dim CellPhone As String = dbUtility.NullToString(dr("CellPhone"))
				Dim CityID As Integer = CInt(dbUtility.NullToZero(dr("CityID")))
				Dim CodeID As Integer = CInt(dbUtility.NullToZero(dr("CodeID")))
				Dim Comments As String = dbUtility.NullToString(dr("Comments"))
				Dim DateStamp As DateTime = dbUtility.NullToDate(dr("DateStamp"))
				Dim Degrees As String = dbUtility.NullToString(dr("Degrees"))
				Dim DepartmentID As Integer = CInt(dbUtility.NullToZero(dr("DepartmentID")))
				Dim DistrictID As Integer = CInt(dbUtility.NullToZero(dr("DistrictID")))
				Dim Email1 As String = dbUtility.NullToString(dr("Email1"))
				Dim Email2 As String = dbUtility.NullToString(dr("Email2"))
				Dim Exemptions As Integer = CInt(dbUtility.NullToZero(dr("Exemptions")))
				Dim FaxPhone As String = dbUtility.NullToString(dr("FaxPhone"))
				Dim FirstName As String = dbUtility.NullToString(dr("FirstName"))
				Dim GenderTypeID As Integer = CInt(dbUtility.NullToZero(dr("GenderTypeID")))
				Dim HireDate As DateTime = dbUtility.NullToDate(dr("HireDate"))
				Dim HomePhone As String = dbUtility.NullToString(dr("HomePhone"))
				Dim IsHourly As Boolean = dbUtility.NullToBool(dr("IsHourly"))
				Dim IsRehirable As Boolean = dbUtility.NullToBool(dr("IsRehirable"))
				Dim LaborerID As Integer = CInt(dbUtility.NullToZero(dr("LaborerID")))
				Dim Languages As String = dbUtility.NullToString(dr("Languages"))
				Dim LastName As String = dbUtility.NullToString(dr("LastName"))
				Dim LocationID As Integer = CInt(dbUtility.NullToZero(dr("LocationID")))
				Dim MiddleName As String = dbUtility.NullToString(dr("MiddleName"))
				Dim MobilityTypeID As Integer = CInt(dbUtility.NullToZero(dr("MobilityTypeID")))
				Dim Name As String = dbUtility.NullToString(dr("Name"))
				Dim Number As String = dbUtility.NullToString(dr("Number"))
				Dim OfficePhone As String = dbUtility.NullToString(dr("OfficePhone"))
				Dim PlanID As Integer = CInt(dbUtility.NullToZero(dr("PlanID")))
				Dim PositionDate As DateTime = dbUtility.NullToDate(dr("PositionDate"))
				Dim PositionID As Integer = CInt(dbUtility.NullToZero(dr("PositionID")))
				Dim ReferenceID As Integer = CInt(dbUtility.NullToZero(dr("ReferenceID")))
				Dim ReviewDate As DateTime = dbUtility.NullToDate(dr("ReviewDate"))
				' Salary keeps the NullToZero result as a Double, without the CInt narrowing used
				' for the integer columns.
				Dim Salary As Double = dbUtility.NullToZero(dr("Salary"))
				Dim SeparationDate As DateTime = dbUtility.NullToDate(dr("SeparationDate"))
				Dim StatusID As Integer = CInt(dbUtility.NullToZero(dr("StatusID")))
				Dim SupervisorEmployeeID As Integer = CInt(dbUtility.NullToZero(dr("SupervisorEmployeeID")))
				Dim TaxNumber As String = dbUtility.NullToString(dr("TaxNumber"))
				Dim VeteranTypeID As Integer = CInt(dbUtility.NullToZero(dr("VeteranTypeID")))
				Dim W4StatusID As Integer = CInt(dbUtility.NullToZero(dr("W4StatusID")))
				Dim ZipCode As String = dbUtility.NullToString(dr("ZipCode"))

				' The arguments are positional, so their order must match the parameter order of
				' the Employee constructor; swapping two same-typed values, such as CityID and
				' CodeID, would compile but store the wrong data.
				col.Add(New Employee(EmployeeID,Address1,Address2,Address3,BirthDate,BonusPercent,CellPhone,CityID,CodeID,Comments,DateStamp,Degrees,DepartmentID,DistrictID,Email1,Email2,Exemptions,FaxPhone,FirstName,GenderTypeID,HireDate,HomePhone,IsHourly,IsRehirable,LaborerID,Languages,LastName,LocationID,MiddleName,MobilityTypeID,Name,Number,OfficePhone,PlanID,PositionDate,PositionID,ReferenceID,ReviewDate,Salary,SeparationDate,StatusID,SupervisorEmployeeID,TaxNumber,VeteranTypeID,W4StatusID,ZipCode))
			Next 

			Return col
		End Function 'GetEmployees
#End Region 'GetEmployees

#Region "Count"
		''' <summary>
		''' Gets a record count of the Laborers table
		''' </summary>
		Public Function Count() As Integer
			Dim sql As New StringBuilder
			sql.Append("SELECT * FROM [Laborers]")

			Dim dt As DataTable = AccessDb.GetDataTable(sql.ToString)
			' The count comes from loading every row and reading Rows.Count, so an empty table
			' returns 0.
			Return dt.Rows.Count
		End Function 'Count
#End Region 'Count

	End Class 'LaborerDAO
End Namespace
