Imports System.Text
Imports Common.Business

Namespace Database.Access
''' <summary>
''' Reads and writes the [Applications] table. Each method builds its SQL as text and runs it
''' through AccessDb. Every method that returns records copies the same five columns through
''' dbUtility converters into either Common.Business.Application objects or Schema.ApplicationTable
''' rows.
''' </summary>
Public Class ApplicationDAO

	Public Sub New()
		InitializeClass()
	End Sub

	Private Sub InitializeClass()

	End Sub

	''' <summary>
	''' Only the first row of the result is read. If no record has this ApplicationID, dt.Rows(0)
	''' throws instead of returning Nothing, so callers must pass an existing key.
	''' </summary>
	Public Function GetByPrimaryKey(ByVal ApplicationID As Integer) As Common.Business.Application


		'  Create the record



		Dim dt As DataTable


		'  Create the SQL

		Dim sb As New StringBuilder
		sb.Append("SELECT * FROM [Applications] WHERE ")
		' The integer is appended without quotes, so ID 42 gives "SELECT * FROM [Applications]
		' WHERE  [ApplicationID]=42".
		sb.Append(" [ApplicationID]=" + ApplicationID.ToString() )


		' Get the Data Table 

		dt = AccessDb.GetDataTable(sb.ToString)


		'  Get the record 

		Dim dr As DataRow = Nothing
		dr = dt.Rows(0)

		Dim biz As New Common.Business.Application

		' GetApplicationsWhere, GetApplicationTableWhere and GetAllApplications repeat this
		' column-to-property mapping, so a column change has to be made in all four places.
		biz.ApplicationID = dbUtility.NullToZero(dr("ApplicationID"))
		biz.ApplicantID = dbUtility.NullToZero(dr("ApplicantID"))
		biz.DateStamp = dbUtility.NullToDate(dr("DateStamp"))
		biz.DepartmentID = dbUtility.NullToZero(dr("DepartmentID"))
		biz.PositionID = dbUtility.NullToZero(dr("PositionID"))

		Return biz

	End Function

	''' <summary>
	''' WhereSQL is appended verbatim after "WHERE ", so it must be a complete condition without the
	''' keyword, such as "[DepartmentID]=3". When nothing matches, the list comes back empty.
	''' </summary>
	Public Function GetApplicationsWhere(ByVal WhereSQL As String) As List(Of Common.Business.Application)

		'  Create the SQL 

		Dim sb As New StringBuilder
		sb.Append("SELECT * FROM [Applications] WHERE ")
		sb.Append(WhereSQL)


		'  Execute the SQL to get a data table

		Dim dt As DataTable
		dt = AccessDb.GetDataTable(sb.ToString)

		Dim dr As DataRow = Nothing
		Dim biz As Common.Business.Application
		Dim bizCol As New List(Of Common.Business.Application)

		For i As Integer = 0 To dt.Rows.Count - 1

			dr = dt.Rows(i)

			biz = New Common.Business.Application

			biz.ApplicationID = dbUtility.NullToZero(dr("ApplicationID"))
			biz.ApplicantID = dbUtility.NullToZero(dr("ApplicantID"))
			biz.DateStamp = dbUtility.NullToDate(dr("DateStamp"))
			biz.DepartmentID = dbUtility.NullToZero(dr("DepartmentID"))
			biz.PositionID = dbUtility.NullToZero(dr("PositionID"))

			bizCol.Add(biz)

		Next

		'  Now return the retrieved list 

		Return bizCol

	End Function

	''' <summary>
	''' Runs the same query as GetApplicationsWhere but fills a typed table instead.
	''' NewApplicationRow gives a row with the table's schema, and the row belongs to the table only
	''' after AddApplicationRow.
	''' </summary>
	Public Function GetApplicationTableWhere(ByVal WhereSQL As String) As Schema.ApplicationTable

		'  Create the SQL 

		Dim sb As New StringBuilder
		sb.Append("SELECT * FROM [Applications] WHERE ")
		sb.Append(WhereSQL)


		'  Execute the SQL to get a data table

		Dim dt As DataTable
		dt = AccessDb.GetDataTable(sb.ToString)

		Dim dr As DataRow = Nothing
		Dim tbl As New Schema.ApplicationTable
		Dim row As Schema.ApplicationRow = Nothing

		For i As Integer = 0 To dt.Rows.Count - 1

			dr = dt.Rows(i)
			row = tbl.NewApplicationRow

			row.ApplicationID = dbUtility.NullToZero(dr("ApplicationID"))
			row.ApplicantID = dbUtility.NullToZero(dr("ApplicantID"))
			row.DateStamp = dbUtility.NullToDate(dr("DateStamp"))
			row.DepartmentID = dbUtility.NullToZero(dr("DepartmentID"))
			row.PositionID = dbUtility.NullToZero(dr("PositionID"))

			tbl.AddApplicationRow(row)

		Next

		'  Now return the retrieved table 

		Return tbl

	End Function

	Public Function GetAllApplications() As List(Of Common.Business.Application)

		'  Create the SQL 

		Dim sb As New StringBuilder
		sb.Append("SELECT * FROM [Applications]")

		'  Execute the SQL to get a data table

		Dim dt As DataTable
		dt = AccessDb.GetDataTable(sb.ToString)

		Dim dr As DataRow = Nothing
		Dim biz As Common.Business.Application
		Dim bizCol As New List(Of Common.Business.Application)

		For i As Integer = 0 To dt.Rows.Count - 1

			dr = dt.Rows(i)

			biz = New Common.Business.Application

			biz.ApplicationID = dbUtility.NullToZero(dr("ApplicationID"))
			biz.ApplicantID = dbUtility.NullToZero(dr("ApplicantID"))
			biz.DateStamp = dbUtility.NullToDate(dr("DateStamp"))
			biz.DepartmentID = dbUtility.NullToZero(dr("DepartmentID"))
			biz.PositionID = dbUtility.NullToZero(dr("PositionID"))

			bizCol.Add(biz)

		Next

		'  Now return the retrieved list 

		Return bizCol

	End Function

	''' <summary>
	''' ApplicationID is left out of the column list, so the new key comes from the database and
	''' biz.ApplicationID is not used. Every value, numbers included, is wrapped in single quotes.
	''' </summary>
	Public Function Insert(ByVal biz As Common.Business.Application) As Integer

		'  Create the SQL

		Dim sb As New StringBuilder

		sb.Append("INSERT INTO [Applications] ( ")

		sb.Append("[ApplicantID], ")
		sb.Append("[DateStamp], ")
		sb.Append("[DepartmentID], ")
		sb.Append("[PositionID] ")

		sb.Append(") VALUES ( ")


		sb.Append("'" + biz.ApplicantID.ToString() + "'")
		sb.Append(", ")
		' Date.ToString() is called with no format, so the text follows the current culture's date
		' format and must be one the database can parse.
		sb.Append("'" + biz.DateStamp.ToString() + "'")
		sb.Append(", ")
		sb.Append("'" + biz.DepartmentID.ToString() + "'")
		sb.Append(", ")
		sb.Append("'" + biz.PositionID.ToString() + "'")
		sb.Append(")")

		'  Execute the insert and return the PK just created

		Return CInt(AccessDb.Insert(sb.ToString, True))

	End Function

	''' <summary>
	''' All four non-key columns are overwritten from biz. The row is chosen by biz.ApplicationID,
	''' so an ID that matches no record changes no rows.
	''' </summary>
	Public Sub Update(ByVal biz As Common.Business.Application)

		'  Create the SQL

		Dim sb As New StringBuilder

		sb.Append("UPDATE [Applications] ")
		sb.Append(" SET ")


		sb.Append(" [ApplicantID]='" + biz.ApplicantID.ToString() + "', ")
		sb.Append(" [DateStamp]='" + biz.DateStamp.ToString() + "', ")
		sb.Append(" [DepartmentID]='" + biz.DepartmentID.ToString() + "', ")
		sb.Append(" [PositionID]='" + biz.PositionID.ToString() + "' ")


		sb.Append(" WHERE [ApplicationID]=" + biz.ApplicationID.ToString())

		'  Execute the update 

		AccessDb.Update(sb.ToString)


	End Sub

	''' <summary>
	''' The DELETE text is run through AccessDb.GetDataTable and any returned table is discarded.
	''' The Catch only rethrows with a bare Throw, which keeps the original stack trace.
	''' </summary>
	Public Sub Delete(ByVal ApplicationID As Integer)

		Try

			Dim sb As New StringBuilder
			sb.Append("DELETE * FROM [Applications] WHERE ")
			sb.Append(" [ApplicationID]=" + ApplicationID.ToString())

			AccessDb.GetDataTable(sb.ToString)


		Catch ex As Exception
			Throw
		End Try

	End Sub

	''' <summary>
	''' WhereSQL is appended verbatim after "WHERE ", so every row matching the caller's condition
	''' is deleted.
	''' </summary>
	Public Sub DeleteWhere(ByVal WhereSQL As String)

		'  Create the SQL 

		Dim sb As New StringBuilder
		sb.Append("DELETE * FROM [Applications] WHERE ")
		sb.Append(WhereSQL)


		'  Execute the SQL

		AccessDb.GetDataTable(sb.ToString)

	End Sub

	''' <summary>
	''' Loads every row of [Applications] and returns how many came back, so the work grows with the
	''' size of the table.
	''' </summary>
	Public Function Count() As Integer

		'  Create the SQL 

		Dim sb As New StringBuilder
		sb.Append("SELECT * FROM [Applications]")

		'  Execute the SQL to get a data table

		Dim dt As DataTable
		dt = AccessDb.GetDataTable(sb.ToString)

		Return dt.Rows.Count

	End Function


End Class
End Namespace
