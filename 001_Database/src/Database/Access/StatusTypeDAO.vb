Imports System.Data.OleDb
Imports System.Text


Namespace Database.Access

	''' <summary>
	''' Data access for the [StatusTypes] table. Each call builds one SQL string and runs it through
	''' AccessDb. Reads copy the StatusTypeID and Name columns of each returned row into
	''' Common.Business.StatusType objects or Schema rows. No connection or state is kept between
	''' calls.
	''' </summary>
	Public Class StatusTypeDAO


#Region "Constructors"
		
		''' <summary>
		''' The constructor only calls InitializeClass, which is empty, so a new instance holds no
		''' state.
		''' </summary>
		Public Sub New()
			Me.InitializeClass()
		End Sub

		Private Sub InitializeClass()
		End Sub

#End Region

#Region "GetByPrimaryKey"
		
		''' <summary>
		''' Reads the row whose StatusTypeID equals the argument and maps its two columns. The ID is
		''' appended as an integer literal, so 7 gives "SELECT * FROM [StatusTypes] WHERE
		''' [StatusTypeID]=7".
		''' </summary>
		Public Function GetByPrimaryKey(ByVal StatusTypeID As Integer) As Common.Business.StatusType

			Dim sql As New StringBuilder
			sql.Append("SELECT * FROM [StatusTypes] WHERE ")
			sql.Append(" [StatusTypeID]=" + StatusTypeID.ToString())

			Dim dt As DataTable = AccessDb.GetDataTable(sql.ToString)

			Dim row As DataRow = Nothing
			' Rows(0) assumes at least one match. When the ID is absent, the DataRowCollection
			' indexer throws, so callers get an exception instead of Nothing.
			row = dt.Rows(0)

			Dim biz As New Common.Business.StatusType
			biz.StatusTypeID = dbUtility.NullToZero(row("StatusTypeID"))
			biz.Name = dbUtility.NullToString(row("Name"))

			Return biz

		End Function

#End Region

#Region "GetStatusTypesWhere"
		
		''' <summary>
		''' WhereSQL is pasted verbatim after WHERE, so it must be a complete Access SQL condition:
		''' "[Name]=""Open""" gives ... WHERE [Name]="Open". An empty string leaves the statement
		''' ending at WHERE. The list keeps the row order of the returned DataTable and is empty,
		''' not Nothing, when no row matches.
		''' </summary>
		Public Function GetStatusTypesWhere(ByVal WhereSQL As String) As List(Of Common.Business.StatusType)

			Dim sql As New StringBuilder
			sql.Append("SELECT * FROM [StatusTypes] WHERE ")
			sql.Append(WhereSQL)

			Dim dt As DataTable = AccessDb.GetDataTable(sql.ToString)

			Dim row As DataRow = Nothing
			Dim biz As Common.Business.StatusType
			Dim list As New List(Of Common.Business.StatusType)
			Dim i As Int32

			For i = 0 To dt.Rows.Count - 1
				row = dt.Rows(i)

				biz = New Common.Business.StatusType
				biz.StatusTypeID = dbUtility.NullToZero(row("StatusTypeID"))
				biz.Name = dbUtility.NullToString(row("Name"))

				list.Add(biz)

			Next

			Return list

		End Function
		
		''' <summary>
		''' Runs the same query as GetStatusTypesWhere but fills a typed Schema.StatusTypeTable.
		''' Each row is created with NewStatusTypeRow so it carries the table's columns, and it only
		''' becomes part of the result once AddStatusTypeRow is called.
		''' </summary>
		Public Function GetStatusTypeTableWhere(ByVal WhereSQL As String) As Schema.StatusTypeTable

			Dim sql As New StringBuilder
			sql.Append("SELECT * FROM [StatusTypes] WHERE ")
			sql.Append(WhereSQL)

			Dim dt As DataTable = AccessDb.GetDataTable(sql.ToString)

			Dim row As DataRow = Nothing
			Dim i As Int32
			Dim table As New Schema.StatusTypeTable

			Dim schemarow As Schema.StatusTypeRow = Nothing
			For i = 0 To dt.Rows.Count - 1
				row = dt.Rows(i)
				schemarow = table.NewStatusTypeRow()
				schemarow.StatusTypeID = dbUtility.NullToZero(row("StatusTypeID"))
				schemarow.Name = dbUtility.NullToString(row("Name"))
				table.AddStatusTypeRow(schemarow)

			Next i
			Return table

		End Function

#End Region

#Region "GetAllStatusTypes"
		
		''' <summary>
		''' Uses the same mapping as GetStatusTypesWhere with no filter, so every row of the table
		''' is loaded.
		''' </summary>
		Public Function GetAllStatusTypes() As List(Of Common.Business.StatusType)

			Dim sql As New StringBuilder
			sql.Append("SELECT * FROM [StatusTypes]")

			Dim dt As DataTable = AccessDb.GetDataTable(sql.ToString)

			Dim row As DataRow = Nothing
			Dim biz As Common.Business.StatusType
			Dim list As New List(Of Common.Business.StatusType)
			Dim i As Int32

			For i = 0 To dt.Rows.Count - 1
				row = dt.Rows(i)

				biz = New Common.Business.StatusType
				biz.StatusTypeID = dbUtility.NullToZero(row("StatusTypeID"))
				biz.Name = dbUtility.NullToString(row("Name"))

				list.Add(biz)

			Next

			Return list

		End Function

#End Region

#Region "Insert"
		
		Public Function Insert(ByVal biz As Common.Business.StatusType) As Int32

			Dim sql As New StringBuilder
			sql.Append("INSERT INTO [StatusTypes] ( ")
			sql.Append("[Name] ")
			sql.Append(") VALUES ( ")
			' Name is enclosed in double quotes, with each inner double quote doubled: a name of
			' Say "hi" is written as "Say ""hi""". StatusTypeID is not in the column list, so
			' biz.StatusTypeID plays no part in the insert.
			sql.Append("""" + biz.Name.ToString().Replace("""", """""") + """")
			sql.Append(")")

			' The Int32 returned is whatever AccessDb.Insert yields for this statement with True
			' as its second argument.
			Return AccessDb.Insert(sql.ToString, True)

		End Function

#End Region

#Region "Update"
		
		''' <summary>
		''' Overwrites Name in the row whose StatusTypeID matches biz, using the same quote doubling
		''' as Insert. If no row matches, nothing changes.
		''' </summary>
		Public Sub Update(ByVal biz As Common.Business.StatusType)

			Dim sql As New StringBuilder
			sql.Append("UPDATE [StatusTypes] ")
			sql.Append(" SET ")
			sql.Append(" [Name]=""" + biz.Name.ToString().Replace("""", """""") + """ ")
			sql.Append(" WHERE [StatusTypeID]=" + biz.StatusTypeID.ToString())
			AccessDb.Update(sql.ToString)

		End Sub

#End Region

#Region "Delete"
		
		''' <summary>
		''' Sends the DELETE for one ID through AccessDb.GetDataTable. The Catch block only rethrows
		''' with Throw, which keeps the original stack trace.
		''' </summary>
		Public Sub Delete(ByVal StatusTypeID As Integer)

			Try
				Dim sql As New StringBuilder
				sql.Append("DELETE * FROM [StatusTypes] WHERE ")
				sql.Append(" [StatusTypeID]=" + StatusTypeID.ToString())
				Dim dt As DataTable = AccessDb.GetDataTable(sql.ToString)

			Catch ex As Exception
				Throw
			End Try

		End Sub

		''' <summary>
		''' Deletes every row matching the caller's condition; WhereSQL follows the same rules as in
		''' GetStatusTypesWhere.
		''' </summary>
		Public Sub DeleteWhere(ByVal WhereSQL As String)

			Dim sql As New StringBuilder

			sql.Append("DELETE * FROM [StatusTypes] WHERE ")
			sql.Append(WhereSQL)
			Dim dt As DataTable = AccessDb.GetDataTable(sql.ToString)

		End Sub

#End Region

#Region "GetCollection"

		''' <summary>
		''' Loads the [Statuses] rows whose StatusTypeID column equals biz.StatusTypeID; no other
		''' property of biz is read.
		''' </summary>
		Public Function GetStatus(ByVal biz As Common.Business.StatusType) As List(Of Common.Business.Status)

			Dim sql As New StringBuilder
			sql.Append("SELECT * FROM [Statuses] ")
			sql.Append(" WHERE ")
			sql.Append(" [Statuses].[StatusTypeID]=" + biz.StatusTypeID.ToString())
			Dim dt As DataTable = AccessDb.GetDataTable(sql.ToString())
			Dim row As DataRow
			Dim list As New List(Of Common.Business.Status)

			For Each row In dt.Rows

				Dim statusid As Int32 = dbUtility.NullToZero(row("StatusID"))
				Dim blue As Int32 = dbUtility.NullToZero(row("Blue"))
				Dim green As Int32 = dbUtility.NullToZero(row("Green"))
				Dim name As String = dbUtility.NullToString(row("Name"))
				Dim red As Int32 = dbUtility.NullToZero(row("Red"))
				Dim statustypeid As Int32 = dbUtility.NullToZero(row("StatusTypeID"))

				' Arguments are passed by position in the order id, blue, green, name, red, type
				' id. Reordering them would hand values to different Status parameters.
				list.Add(New Common.Business.Status(statusid, blue, green, name, red, statustypeid))
			Next

			Return list

		End Function

#End Region

#Region "Misc Functions"
		
		''' <summary>
		''' Counts by fetching every row and returning dt.Rows.Count, so the work grows with the
		''' table; an empty table gives 0.
		''' </summary>
		Public Function Count() As Int32

			Dim sql As New StringBuilder
			sql.Append("SELECT * FROM [StatusTypes]")
			Dim dt As DataTable = AccessDb.GetDataTable(sql.ToString)
			Return dt.Rows.Count

		End Function

#End Region


	End Class

End Namespace
