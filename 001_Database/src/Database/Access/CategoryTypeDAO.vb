Imports System.Text
Imports Common.Business

Namespace Database.Access
Public Class CategoryTypeDAO

	Public Sub New()
		InitializeClass()
	End Sub

	Private Sub InitializeClass()

	End Sub

	Public Function GetByPrimaryKey(ByVal CategoryTypeID As Integer) As Common.Business.CategoryType


		'  Create the record



		Dim dt As DataTable


		'  Create the SQL

		Dim sb As New StringBuilder
		sb.Append("SELECT * FROM [CategoryTypes] WHERE ")
		sb.Append(" [CategoryTypeID]=" + CategoryTypeID.ToString() )


		' Get the Data Table 

		dt = AccessDb.GetDataTable(sb.ToString)


		'  Get the record 

		Dim dr As DataRow = Nothing
		dr = dt.Rows(0)

		Dim biz As New Common.Business.CategoryType

		biz.CategoryTypeID = dbUtility.NullToZero(dr("CategoryTypeID"))
		biz.Name = dbUtility.NullToString(dr("Name"))

		Return biz

	End Function

	Public Function GetCategoryTypesWhere(ByVal WhereSQL As String) As List(Of Common.Business.CategoryType)

		'  Create the SQL 

		Dim sb As New StringBuilder
		sb.Append("SELECT * FROM [CategoryTypes] WHERE ")
		sb.Append(WhereSQL)


		'  Execute the SQL to get a data table

		Dim dt As DataTable
		dt = AccessDb.GetDataTable(sb.ToString)

		Dim dr As DataRow = Nothing
		Dim biz As Common.Business.CategoryType
		Dim bizCol As New List(Of Common.Business.CategoryType)

		For i As Integer = 0 To dt.Rows.Count - 1

			dr = dt.Rows(i)

			biz = New Common.Business.CategoryType

			biz.CategoryTypeID = dbUtility.NullToZero(dr("CategoryTypeID"))
			biz.Name = dbUtility.NullToString(dr("Name"))

			bizCol.Add(biz)

		Next

		'  Now return the retrieved list 

		Return bizCol

	End Function

	Public Function GetCategoryTypeTableWhere(ByVal WhereSQL As String) As Schema.CategoryTypeTable

		'  Create the SQL 

		Dim sb As New StringBuilder
		sb.Append("SELECT * FROM [CategoryTypes] WHERE ")
		sb.Append(WhereSQL)


		'  Execute the SQL to get a data table

		Dim dt As DataTable
		dt = AccessDb.GetDataTable(sb.ToString)

		Dim dr As DataRow = Nothing
		Dim tbl As New Schema.CategoryTypeTable
		Dim row As Schema.CategoryTypeRow = Nothing

		For i As Integer = 0 To dt.Rows.Count - 1

			dr = dt.Rows(i)
			row = tbl.NewCategoryTypeRow

			row.CategoryTypeID = dbUtility.NullToZero(dr("CategoryTypeID"))
			row.Name = dbUtility.NullToString(dr("Name"))

			tbl.AddCategoryTypeRow(row)

		Next

		'  Now return the retrieved table 

		Return tbl

	End Function

	Public Function GetAllCategoryTypes() As List(Of Common.Business.CategoryType)

		'  Create the SQL 

		Dim sb As New StringBuilder
		sb.Append("SELECT * FROM [CategoryTypes]")

		'  Execute the SQL to get a data table

		Dim dt As DataTable
		dt = AccessDb.GetDataTable(sb.ToString)

		Dim dr As DataRow = Nothing
		Dim biz As Common.Business.CategoryType
		Dim bizCol As New List(Of Common.Business.CategoryType)

		For i As Integer = 0 To dt.Rows.Count - 1

			dr = dt.Rows(i)

			biz = New Common.Business.CategoryType

			biz.CategoryTypeID = dbUtility.NullToZero(dr("CategoryTypeID"))
			biz.Name = dbUtility.NullToString(dr("Name"))

			bizCol.Add(biz)

		Next

		'  Now return the retrieved list 

		Return bizCol

	End Function

	Public Function Insert(ByVal biz As Common.Business.CategoryType) As Integer

		'  Create the SQL

		Dim sb As New StringBuilder

		sb.Append("INSERT INTO [CategoryTypes] ( ")

		sb.Append("[Name] ")

		sb.Append(") VALUES ( ")


		sb.Append("""" + biz.Name.ToString().Replace("""", """""") + """")
		sb.Append(")")

		'  Execute the insert and return the PK just created

		Return CInt(AccessDb.Insert(sb.ToString, True))

	End Function

	Public Sub Update(ByVal biz As Common.Business.CategoryType)

		'  Create the SQL

		Dim sb As New StringBuilder

		sb.Append("UPDATE [CategoryTypes] ")
		sb.Append(" SET ")


		sb.Append(" [Name]=""" + biz.Name.ToString().Replace("""", """""") + """ ")


		sb.Append(" WHERE [CategoryTypeID]=" + biz.CategoryTypeID.ToString())

		'  Execute the update 

		AccessDb.Update(sb.ToString)


	End Sub

	Public Sub Delete(ByVal CategoryTypeID As Integer)

		Try

			Dim sb As New StringBuilder
			sb.Append("DELETE * FROM [CategoryTypes] WHERE ")
			sb.Append(" [CategoryTypeID]=" + CategoryTypeID.ToString())

			AccessDb.GetDataTable(sb.ToString)


		Catch ex As Exception
			Throw
		End Try

	End Sub

	Public Sub DeleteWhere(ByVal WhereSQL As String)

		'  Create the SQL 

		Dim sb As New StringBuilder
		sb.Append("DELETE * FROM [CategoryTypes] WHERE ")
		sb.Append(WhereSQL)


		'  Execute the SQL

		AccessDb.GetDataTable(sb.ToString)

	End Sub

	Public Function GetCategories(ByVal biz As Common.Business.CategoryType) As List(Of Common.Business.Category)

		'  Create the SQL 

		Dim dt As DataTable
		Dim sb As New StringBuilder
		sb.Append("SELECT * FROM [Categories] ")

		sb.Append(" WHERE ")

		sb.Append(" [Categories].[CategoryTypeID]=" + biz.CategoryTypeID.ToString())


		' Get the Data Table 

		dt = AccessDb.GetDataTable(sb.ToString)

		Dim bizCol As New List(Of Common.Business.Category)

		For i As Integer = 0 To dt.Rows.Count - 1

			' Get the data row ..

			Dim dr As DataRow = Nothing
			dr = dt.Rows(i)

			Dim CategoryID As Integer = dbUtility.NullToZero(dr("CategoryID"))
			Dim Acronym As String = dbUtility.NullToString(dr("Acronym"))
			Dim CategoryTypeID As Integer = dbUtility.NullToZero(dr("CategoryTypeID"))
			Dim Description As String = dbUtility.NullToString(dr("Description"))
			Dim Name As String = dbUtility.NullToString(dr("Name"))
			Dim ParentID As Integer = dbUtility.NullToZero(dr("ParentID"))
			Dim Sequence As Integer = dbUtility.NullToZero(dr("Sequence"))

			bizCol.Add(New Common.Business.Category(CategoryID, Acronym, CategoryTypeID, Description, Name, ParentID, Sequence))

		Next

		Return bizCol

	End Function

	Public Function Count() As Integer

		'  Create the SQL 

		Dim sb As New StringBuilder
		sb.Append("SELECT * FROM [CategoryTypes]")

		'  Execute the SQL to get a data table

		Dim dt As DataTable
		dt = AccessDb.GetDataTable(sb.ToString)

		Return dt.Rows.Count

	End Function


End Class
End Namespace
