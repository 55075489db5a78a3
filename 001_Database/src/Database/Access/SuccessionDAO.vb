Imports System.Data.OleDb
Imports System.Text


Namespace Database.Access

	''' <summary>
	''' Data access for [Successions]. Reads map nine columns (SuccessionID, DateStamp,
	''' DepartmentID, EligibilityDate, EmployeeID, LocationID, PositionID, Probability, Risk) into
	''' Common.Business.Succession objects or Schema.SuccessionRow rows. Writes build one SQL string
	''' per call and hand it to AccessDb.
	''' </summary>
	Public Class SuccessionDAO


#Region "Constructors"
		
		''' <summary>
		''' The constructor only calls the empty InitializeClass, so instances carry no state.
		''' </summary>
		Public Sub New()
			Me.InitializeClass()
		End Sub

		Private Sub InitializeClass()
		End Sub

#End Region

#Region "GetByPrimaryKey"
		
		''' <summary>
		''' Fetches one row by key, appending the integer ID as a literal: 12 gives "... WHERE
		''' [SuccessionID]=12".
		''' </summary>
		Public Function GetByPrimaryKey(ByVal SuccessionID As Integer) As Common.Business.Succession

			Dim sql As New StringBuilder
			sql.Append("SELECT * FROM [Successions] WHERE ")
			sql.Append(" [SuccessionID]=" + SuccessionID.ToString())

			Dim dt As DataTable = AccessDb.GetDataTable(sql.ToString)

			Dim row As DataRow = Nothing
			' If no row matches, Rows(0) throws, so this method requires an existing ID.
			row = dt.Rows(0)

			Dim biz As New Common.Business.Succession
			biz.SuccessionID = dbUtility.NullToZero(row("SuccessionID"))
			' Date columns go through dbUtility.NullToDate and the others through
			' dbUtility.NullToZero. Each of the four read methods repeats this column-by-column
			' mapping, so a new column must be added to all four.
			biz.DateStamp = dbUtility.NullToDate(row("DateStamp"))
			biz.DepartmentID = dbUtility.NullToZero(row("DepartmentID"))
			biz.EligibilityDate = dbUtility.NullToDate(row("EligibilityDate"))
			biz.EmployeeID = dbUtility.NullToZero(row("EmployeeID"))
			biz.LocationID = dbUtility.NullToZero(row("LocationID"))
			biz.PositionID = dbUtility.NullToZero(row("PositionID"))
			biz.Probability = dbUtility.NullToZero(row("Probability"))
			biz.Risk = dbUtility.NullToZero(row("Risk"))

			Return biz

		End Function

#End Region

#Region "GetSuccessionsWhere"
		
		''' <summary>
		''' WhereSQL is appended as-is after WHERE and must be a full condition, such as
		''' "[EmployeeID]=5 AND [Risk]=2". When nothing matches, the result is an empty list.
		''' </summary>
		Public Function GetSuccessionsWhere(ByVal WhereSQL As String) As List(Of Common.Business.Succession)

			Dim sql As New StringBuilder
			sql.Append("SELECT * FROM [Successions] WHERE ")
			sql.Append(WhereSQL)

			Dim dt As DataTable = AccessDb.GetDataTable(sql.ToString)

			Dim row As DataRow = Nothing
			Dim biz As Common.Business.Succession
			Dim list As New List(Of Common.Business.Succession)
			Dim i As Int32

			For i = 0 To dt.Rows.Count - 1
				row = dt.Rows(i)

				biz = New Common.Business.Succession
				biz.SuccessionID = dbUtility.NullToZero(row("SuccessionID"))
				biz.DateStamp = dbUtility.NullToDate(row("DateStamp"))
				biz.DepartmentID = dbUtility.NullToZero(row("DepartmentID"))
				biz.EligibilityDate = dbUtility.NullToDate(row("EligibilityDate"))
				biz.EmployeeID = dbUtility.NullToZero(row("EmployeeID"))
				biz.LocationID = dbUtility.NullToZero(row("LocationID"))
				biz.PositionID = dbUtility.NullToZero(row("PositionID"))
				biz.Probability = dbUtility.NullToZero(row("Probability"))
				biz.Risk = dbUtility.NullToZero(row("Risk"))

				list.Add(biz)

			Next

			Return list

		End Function
		
		''' <summary>
		''' Runs the same query as GetSuccessionsWhere but returns a typed Schema.SuccessionTable.
		''' Rows come from NewSuccessionRow and join the table only when AddSuccessionRow is called.
		''' </summary>
		Public Function GetSuccessionTableWhere(ByVal WhereSQL As String) As Schema.SuccessionTable

			Dim sql As New StringBuilder
			sql.Append("SELECT * FROM [Successions] WHERE ")
			sql.Append(WhereSQL)

			Dim dt As DataTable = AccessDb.GetDataTable(sql.ToString)

			Dim row As DataRow = Nothing
			Dim i As Int32
			Dim table As New Schema.SuccessionTable

			Dim schemarow As Schema.SuccessionRow = Nothing
			For i = 0 To dt.Rows.Count - 1
				row = dt.Rows(i)
				schemarow = table.NewSuccessionRow()
				schemarow.SuccessionID = dbUtility.NullToZero(row("SuccessionID"))
				schemarow.DateStamp = dbUtility.NullToDate(row("DateStamp"))
				schemarow.DepartmentID = dbUtility.NullToZero(row("DepartmentID"))
				schemarow.EligibilityDate = dbUtility.NullToDate(row("EligibilityDate"))
				schemarow.EmployeeID = dbUtility.NullToZero(row("EmployeeID"))
				schemarow.LocationID = dbUtility.NullToZero(row("LocationID"))
				schemarow.PositionID = dbUtility.NullToZero(row("PositionID"))
				schemarow.Probability = dbUtility.NullToZero(row("Probability"))
				schemarow.Risk = dbUtility.NullToZero(row("Risk"))
				table.AddSuccessionRow(schemarow)

			Next i
			Return table

		End Function

#End Region

#Region "GetAllSuccessions"
		
		''' <summary>
		''' The unfiltered form of GetSuccessionsWhere; it loads and maps every row.
		''' </summary>
		Public Function GetAllSuccessions() As List(Of Common.Business.Succession)

			Dim sql As New StringBuilder
			sql.Append("SELECT * FROM [Successions]")

			Dim dt As DataTable = AccessDb.GetDataTable(sql.ToString)

			Dim row As DataRow = Nothing
			Dim biz As Common.Business.Succession
			Dim list As New List(Of Common.Business.Succession)
			Dim i As Int32

			For i = 0 To dt.Rows.Count - 1
				row = dt.Rows(i)

				biz = New Common.Business.Succession
				biz.SuccessionID = dbUtility.NullToZero(row("SuccessionID"))
				biz.DateStamp = dbUtility.NullToDate(row("DateStamp"))
				biz.DepartmentID = dbUtility.NullToZero(row("DepartmentID"))
				biz.EligibilityDate = dbUtility.NullToDate(row("EligibilityDate"))
				biz.EmployeeID = dbUtility.NullToZero(row("EmployeeID"))
				biz.LocationID = dbUtility.NullToZero(row("LocationID"))
				biz.PositionID = dbUtility.NullToZero(row("PositionID"))
				biz.Probability = dbUtility.NullToZero(row("Probability"))
				biz.Risk = dbUtility.NullToZero(row("Risk"))

				list.Add(biz)

			Next

			Return list

		End Function

#End Region

#Region "Insert"
		
		''' <summary>
		''' SuccessionID is left out of the column list, so the key held in biz is not written. The
		''' eight column names and the eight values below are matched by position, so a field added
		''' or moved in one list must be added or moved in the other.
		''' </summary>
		Public Function Insert(ByVal biz As Common.Business.Succession) As Int32

			Dim sql As New StringBuilder
			sql.Append("INSERT INTO [Successions] ( ")
			sql.Append("[DateStamp], ")
			sql.Append("[DepartmentID], ")
			sql.Append("[EligibilityDate], ")
			sql.Append("[EmployeeID], ")
			sql.Append("[LocationID], ")
			sql.Append("[PositionID], ")
			sql.Append("[Probability], ")
			sql.Append("[Risk] ")
			sql.Append(") VALUES ( ")
			' Every value, numeric ones included, is wrapped in single quotes as the text its
			' ToString returns; a Risk of 3 is written as '3'.
			sql.Append("'" + biz.DateStamp.ToString() + "'")
			sql.Append(", ")
			sql.Append("'" + biz.DepartmentID.ToString() + "'")
			sql.Append(", ")
			sql.Append("'" + biz.EligibilityDate.ToString() + "'")
			sql.Append(", ")
			sql.Append("'" + biz.EmployeeID.ToString() + "'")
			sql.Append(", ")
			sql.Append("'" + biz.LocationID.ToString() + "'")
			sql.Append(", ")
			sql.Append("'" + biz.PositionID.ToString() + "'")
			sql.Append(", ")
			sql.Append("'" + biz.Probability.ToString() + "'")
			sql.Append(", ")
			sql.Append("'" + biz.Risk.ToString() + "'")
			sql.Append(")")

			' Returns whatever Int32 AccessDb.Insert gives for this statement with True as its
			' second argument.
			Return AccessDb.Insert(sql.ToString, True)

		End Function

#End Region

#Region "Update"
		
		''' <summary>
		''' Rewrites all eight data columns of the row whose SuccessionID equals biz.SuccessionID.
		''' Whatever biz holds in each property replaces the stored value, not just the fields a
		''' caller changed. An ID that matches no row updates nothing.
		''' </summary>
		Public Sub Update(ByVal biz As Common.Business.Succession)

			Dim sql As New StringBuilder
			sql.Append("UPDATE [Successions] ")
			sql.Append(" SET ")
			sql.Append(" [DateStamp]='" + biz.DateStamp.ToString() + "', ")
			sql.Append(" [DepartmentID]='" + biz.DepartmentID.ToString() + "', ")
			sql.Append(" [EligibilityDate]='" + biz.EligibilityDate.ToString() + "', ")
			sql.Append(" [EmployeeID]='" + biz.EmployeeID.ToString() + "', ")
			sql.Append(" [LocationID]='" + biz.LocationID.ToString() + "', ")
			sql.Append(" [PositionID]='" + biz.PositionID.ToString() + "', ")
			sql.Append(" [Probability]='" + biz.Probability.ToString() + "', ")
			sql.Append(" [Risk]='" + biz.Risk.ToString() + "' ")
			' Unlike the SET values, the key is appended without quotes, as an integer.
			sql.Append(" WHERE [SuccessionID]=" + biz.SuccessionID.ToString())
			AccessDb.Update(sql.ToString)

		End Sub

#End Region

#Region "Delete"
		
		''' <summary>
		''' Sends the DELETE through AccessDb.GetDataTable. The Catch block rethrows with Throw, so
		''' errors reach the caller with their stack trace.
		''' </summary>
		Public Sub Delete(ByVal SuccessionID As Integer)

			Try
				Dim sql As New StringBuilder
				sql.Append("DELETE * FROM [Successions] WHERE ")
				sql.Append(" [SuccessionID]=" + SuccessionID.ToString())
				Dim dt As DataTable = AccessDb.GetDataTable(sql.ToString)

			Catch ex As Exception
				Throw
			End Try

		End Sub

		''' <summary>
		''' Removes every row matching the supplied condition, which follows the same rules as in
		''' GetSuccessionsWhere; a condition true for all rows clears the table.
		''' </summary>
		Public Sub DeleteWhere(ByVal WhereSQL As String)

			Dim sql As New StringBuilder

			sql.Append("DELETE * FROM [Successions] WHERE ")
			sql.Append(WhereSQL)
			Dim dt As DataTable = AccessDb.GetDataTable(sql.ToString)

		End Sub

#End Region

#Region "Misc Functions"
		
		''' <summary>
		''' Loads all rows only to return their count, which is 0 for an empty table.
		''' </summary>
		Public Function Count() As Int32

			Dim sql As New StringBuilder
			sql.Append("SELECT * FROM [Successions]")
			Dim dt As DataTable = AccessDb.GetDataTable(sql.ToString)
			Return dt.Rows.Count

		End Function

#End Region


	End Class

End Namespace
