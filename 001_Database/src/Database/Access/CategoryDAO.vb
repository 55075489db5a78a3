Imports System.Text
Imports Common.Business

Namespace Database.Access
''' <summary>
''' Handles the [Categories] table with the same query-building pattern as ApplicationDAO. Acronym,
''' Description and Name are read through NullToString, and the other columns through NullToZero.
''' GetScores also reads the related rows from [Scores].
''' </summary>
Public Class CategoryDAO

	Public Sub New()
		InitializeClass()
	End Sub

	Private Sub InitializeClass()

	End Sub

	''' <summary>
	''' Only the first row of the result is used. A CategoryID with no matching record makes
	''' dt.Rows(0) throw, so callers must pass an existing key.
	''' </summary>
	Public Function GetByPrimaryKey(ByVal CategoryID As Integer) As Common.Business.Category


		'  Create the record



		Dim dt As DataTable


		'  Create the SQL

		Dim sb As New StringBuilder
		sb.Append("SELECT * FROM [Categories] WHERE ")
		sb.Append(" [CategoryID]=" + CategoryID.ToString() )


		' Get the Data Table 

		dt = AccessDb.GetDataTable(sb.ToString)


		'  Get the record 

		Dim dr As DataRow = Nothing
		dr = dt.Rows(0)

		Dim biz As New Common.Business.Category

		' GetCategoriesWhere, GetCategoryTableWhere and GetAllCategories repeat this seven-column
		' mapping and must be kept in step with it.
		biz.CategoryID = dbUtility.NullToZero(dr("CategoryID"))
		biz.Acronym = dbUtility.NullToString(dr("Acronym"))
		biz.CategoryTypeID = dbUtility.NullToZero(dr("CategoryTypeID"))
		biz.Description = dbUtility.NullToString(dr("Description"))
		biz.Name = dbUtility.NullToString(dr("Name"))
		biz.ParentID = dbUtility.NullToZero(dr("ParentID"))
		biz.Sequence = dbUtility.NullToZero(dr("Sequence"))

		Return biz

	End Function

	''' <summary>
	''' WhereSQL is appended as-is after "WHERE ", for example "[ParentID]=5" to get the children of
	''' category 5. When no rows match, the result is an empty list.
	''' </summary>
	Public Function GetCategoriesWhere(ByVal WhereSQL As String) As List(Of Common.Business.Category)

		'  Create the SQL 

		Dim sb As New StringBuilder
		sb.Append("SELECT * FROM [Categories] WHERE ")
		sb.Append(WhereSQL)


		'  Execute the SQL to get a data table

		Dim dt As DataTable
		dt = AccessDb.GetDataTable(sb.ToString)

		Dim dr As DataRow = Nothing
		Dim biz As Common.Business.Category
		Dim bizCol As New List(Of Common.Business.Category)

		For i As Integer = 0 To dt.Rows.Count - 1

			dr = dt.Rows(i)

			biz = New Common.Business.Category

			biz.CategoryID = dbUtility.NullToZero(dr("CategoryID"))
			biz.Acronym = dbUtility.NullToString(dr("Acronym"))
			biz.CategoryTypeID = dbUtility.NullToZero(dr("CategoryTypeID"))
			biz.Description = dbUtility.NullToString(dr("Description"))
			biz.Name = dbUtility.NullToString(dr("Name"))
			biz.ParentID = dbUtility.NullToZero(dr("ParentID"))
			biz.Sequence = dbUtility.NullToZero(dr("Sequence"))

			bizCol.Add(biz)

		Next

		'  Now return the retrieved list 

		Return bizCol

	End Function

	''' <summary>
	''' Builds the same result as GetCategoriesWhere in a Schema.CategoryTable. Each row is created
	''' by NewCategoryRow and joins the table only when AddCategoryRow is called.
	''' </summary>
	Public Function GetCategoryTableWhere(ByVal WhereSQL As String) As Schema.CategoryTable

		'  Create the SQL 

		Dim sb As New StringBuilder
		sb.Append("SELECT * FROM [Categories] WHERE ")
		sb.Append(WhereSQL)


		'  Execute the SQL to get a data table

		Dim dt As DataTable
		dt = AccessDb.GetDataTable(sb.ToString)

		Dim dr As DataRow = Nothing
		Dim tbl As New Schema.CategoryTable
		Dim row As Schema.CategoryRow = Nothing

		For i As Integer = 0 To dt.Rows.Count - 1

			dr = dt.Rows(i)
			row = tbl.NewCategoryRow

			row.CategoryID = dbUtility.NullToZero(dr("CategoryID"))
			row.Acronym = dbUtility.NullToString(dr("Acronym"))
			row.CategoryTypeID = dbUtility.NullToZero(dr("CategoryTypeID"))
			row.Description = dbUtility.NullToString(dr("Description"))
			row.Name = dbUtility.NullToString(dr("Name"))
			row.ParentID = dbUtility.NullToZero(dr("ParentID"))
			row.Sequence = dbUtility.NullToZero(dr("Sequence"))

			tbl.AddCategoryRow(row)

		Next

		'  Now return the retrieved table 

		Return tbl

	End Function

	Public Function GetAllCategories() As List(Of Common.Business.Category)

		'  Create the SQL 

		Dim sb As New StringBuilder
		sb.Append("SELECT * FROM [Categories]")

		'  Execute the SQL to get a data table

		Dim dt As DataTable
		dt = AccessDb.GetDataTable(sb.ToString)

		Dim dr As DataRow = Nothing
		Dim biz As Common.Business.Category
		Dim bizCol As New List(Of Common.Business.Category)

		For i As Integer = 0 To dt.Rows.Count - 1

			dr = dt.Rows(i)

			biz = New Common.Business.Category

			biz.CategoryID = dbUtility.NullToZero(dr("CategoryID"))
			biz.Acronym = dbUtility.NullToString(dr("Acronym"))
			biz.CategoryTypeID = dbUtility.NullToZero(dr("CategoryTypeID"))
			biz.Description = dbUtility.NullToString(dr("Description"))
			biz.Name = dbUtility.NullToString(dr("Name"))
			biz.ParentID = dbUtility.NullToZero(dr("ParentID"))
			biz.Sequence = dbUtility.NullToZero(dr("Sequence"))

			bizCol.Add(biz)

		Next

		'  Now return the retrieved list 

		Return bizCol

	End Function

	''' <summary>
	''' CategoryID is not inserted, so the database supplies the key that is returned. The values
	''' must follow the same order as the six column names above.
	''' </summary>
	Public Function Insert(ByVal biz As Common.Business.Category) As Integer

		'  Create the SQL

		Dim sb As New StringBuilder

		sb.Append("INSERT INTO [Categories] ( ")

		sb.Append("[Acronym], ")
		sb.Append("[CategoryTypeID], ")
		sb.Append("[Description], ")
		sb.Append("[Name], ")
		sb.Append("[ParentID], ")
		sb.Append("[Sequence] ")

		sb.Append(") VALUES ( ")


		' Text values become double-quoted literals with every embedded double quote doubled, so
		' the Name 5" Pipe becomes "5"" Pipe". Numeric fields use single quotes instead. Acronym,
		' Description and Name must not be Nothing, because ToString is called on them.
		sb.Append("""" + biz.Acronym.ToString().Replace("""", """""") + """")
		sb.Append(", ")
		sb.Append("'" + biz.CategoryTypeID.ToString() + "'")
		sb.Append(", ")
		sb.Append("""" + biz.Description.ToString().Replace("""", """""") + """")
		sb.Append(", ")
		sb.Append("""" + biz.Name.ToString().Replace("""", """""") + """")
		sb.Append(", ")
		sb.Append("'" + biz.ParentID.ToString() + "'")
		sb.Append(", ")
		sb.Append("'" + biz.Sequence.ToString() + "'")
		sb.Append(")")

		'  Execute the insert and return the PK just created

		Return CInt(AccessDb.Insert(sb.ToString, True))

	End Function

	Public Sub Update(ByVal biz As Common.Business.Category)

		'  Create the SQL

		Dim sb As New StringBuilder

		sb.Append("UPDATE [Categories] ")
		sb.Append(" SET ")


		' Uses the same double-quote escaping as Insert, so text fields written here read back
		' unchanged through GetByPrimaryKey.
		sb.Append(" [Acronym]=""" + biz.Acronym.ToString().Replace("""", """""") + """, ")
		sb.Append(" [CategoryTypeID]='" + biz.CategoryTypeID.ToString() + "', ")
		sb.Append(" [Description]=""" + biz.Description.ToString().Replace("""", """""") + """, ")
		sb.Append(" [Name]=""" + biz.Name.ToString().Replace("""", """""") + """, ")
		sb.Append(" [ParentID]='" + biz.ParentID.ToString() + "', ")
		sb.Append(" [Sequence]='" + biz.Sequence.ToString() + "' ")


		' CategoryID selects the row but is not in the SET list, so a category's key never changes
		' through Update.
		sb.Append(" WHERE [CategoryID]=" + biz.CategoryID.ToString())

		'  Execute the update 

		AccessDb.Update(sb.ToString)


	End Sub

	''' <summary>
	''' The DELETE statement is sent through AccessDb.GetDataTable and its result is ignored. The
	''' Catch block rethrows unchanged.
	''' </summary>
	Public Sub Delete(ByVal CategoryID As Integer)

		Try

			Dim sb As New StringBuilder
			sb.Append("DELETE * FROM [Categories] WHERE ")
			sb.Append(" [CategoryID]=" + CategoryID.ToString())

			AccessDb.GetDataTable(sb.ToString)


		Catch ex As Exception
			Throw
		End Try

	End Sub

	''' <summary>
	''' Every [Categories] row matching the caller's condition is removed. WhereSQL must be a
	''' condition without the WHERE keyword.
	''' </summary>
	Public Sub DeleteWhere(ByVal WhereSQL As String)

		'  Create the SQL 

		Dim sb As New StringBuilder
		sb.Append("DELETE * FROM [Categories] WHERE ")
		sb.Append(WhereSQL)


		'  Execute the SQL

		AccessDb.GetDataTable(sb.ToString)

	End Sub

	''' <summary>
	''' Only biz.CategoryID is read from the argument. A category with no scores yields an empty
	''' list.
	''' </summary>
	Public Function GetScores(ByVal biz As Common.Business.Category) As List(Of Common.Business.Score)

		'  Create the SQL 

		Dim dt As DataTable
		Dim sb As New StringBuilder
		sb.Append("SELECT * FROM [Scores] ")

		sb.Append(" WHERE ")

		sb.Append(" [Scores].[CategoryID]=" + biz.CategoryID.ToString())


		' Get the Data Table 

		dt = AccessDb.GetDataTable(sb.ToString)

		Dim bizCol As New List(Of Common.Business.Score)

		For i As Integer = 0 To dt.Rows.Count - 1

			' Get the data row ..

			Dim dr As DataRow = Nothing
			dr = dt.Rows(i)

			Dim ScoreID As Integer = dbUtility.NullToZero(dr("ScoreID"))
			Dim CategoryID As Integer = dbUtility.NullToZero(dr("CategoryID"))
			Dim DateStamp As Date = dbUtility.NullToDate(dr("DateStamp"))
			Dim ReviewID As Integer = dbUtility.NullToZero(dr("ReviewID"))
			' Value is the only Double in the row, yet it goes through the same NullToZero
			' converter used for the integer columns.
			Dim Value As Double = dbUtility.NullToZero(dr("Value"))

			' The arguments are passed positionally in the order ScoreID, CategoryID, DateStamp,
			' ReviewID, Value, so this call must match the Score constructor's parameter order.
			bizCol.Add(New Common.Business.Score(ScoreID, CategoryID, DateStamp, ReviewID, Value))

		Next

		Return bizCol

	End Function

	''' <summary>
	''' Fetches every [Categories] row just to count them, so the cost grows with the size of the
	''' table.
	''' </summary>
	Public Function Count() As Integer

		'  Create the SQL 

		Dim sb As New StringBuilder
		sb.Append("SELECT * FROM [Categories]")

		'  Execute the SQL to get a data table

		Dim dt As DataTable
		dt = AccessDb.GetDataTable(sb.ToString)

		Return dt.Rows.Count

	End Function


End Class
End Namespace
