Imports System.Data.OleDb
Imports System.Text


Namespace Database.Access

	''' <summary>
	''' Data access for [Targets], following the same pattern as the other DAO classes here, with
	''' seven columns: TargetID, DateStamp, EmployeeID, IsEligible, Name, Value and Year. Reads
	''' convert each column through NullToDate, NullToBool, NullToString or NullToZero, as that
	''' column's type requires.
	''' </summary>
	Public Class TargetDAO


#Region "Constructors"
		
		''' <summary>
		''' The constructor only calls the empty InitializeClass, so instances hold no state.
		''' </summary>
		Public Sub New()
			Me.InitializeClass()
		End Sub

		Private Sub InitializeClass()
		End Sub

#End Region

#Region "GetByPrimaryKey"
		
		''' <summary>
		''' Reads one target by its integer key. Rows(0) throws when no row has that TargetID, so
		''' the ID must exist.
		''' </summary>
		Public Function GetByPrimaryKey(ByVal TargetID As Integer) As Common.Business.Target

			Dim sql As New StringBuilder
			sql.Append("SELECT * FROM [Targets] WHERE ")
			sql.Append(" [TargetID]=" + TargetID.ToString())

			Dim dt As DataTable = AccessDb.GetDataTable(sql.ToString)

			Dim row As DataRow = Nothing
			row = dt.Rows(0)

			Dim biz As New Common.Business.Target
			biz.TargetID = dbUtility.NullToZero(row("TargetID"))
			biz.DateStamp = dbUtility.NullToDate(row("DateStamp"))
			biz.EmployeeID = dbUtility.NullToZero(row("EmployeeID"))
			' IsEligible is the only column read through NullToBool, and Name the only one through
			' NullToString; the same choice is repeated in every read method.
			biz.IsEligible = dbUtility.NullToBool(row("IsEligible"))
			biz.Name = dbUtility.NullToString(row("Name"))
			biz.Value = dbUtility.NullToZero(row("Value"))
			biz.Year = dbUtility.NullToZero(row("Year"))

			Return biz

		End Function

#End Region

#Region "GetTargetsWhere"
		
		''' <summary>
		''' WhereSQL is appended unchanged after WHERE, so "[EmployeeID]=5 AND [IsEligible]=True"
		''' selects that employee's eligible targets. The list is empty when nothing matches.
		''' </summary>
		Public Function GetTargetsWhere(ByVal WhereSQL As String) As List(Of Common.Business.Target)

			Dim sql As New StringBuilder
			sql.Append("SELECT * FROM [Targets] WHERE ")
			sql.Append(WhereSQL)

			Dim dt As DataTable = AccessDb.GetDataTable(sql.ToString)

			Dim row As DataRow = Nothing
			Dim biz As Common.Business.Target
			Dim list As New List(Of Common.Business.Target)
			Dim i As Int32

			For i = 0 To dt.Rows.Count - 1
				row = dt.Rows(i)

				biz = New Common.Business.Target
				biz.TargetID = dbUtility.NullToZero(row("TargetID"))
				biz.DateStamp = dbUtility.NullToDate(row("DateStamp"))
				biz.EmployeeID = dbUtility.NullToZero(row("EmployeeID"))
				biz.IsEligible = dbUtility.NullToBool(row("IsEligible"))
				biz.Name = dbUtility.NullToString(row("Name"))
				biz.Value = dbUtility.NullToZero(row("Value"))
				biz.Year = dbUtility.NullToZero(row("Year"))

				list.Add(biz)

			Next

			Return list

		End Function
		
		''' <summary>
		''' The typed-table counterpart of GetTargetsWhere: each row is created by NewTargetRow,
		''' filled with the same mappings and attached with AddTargetRow.
		''' </summary>
		Public Function GetTargetTableWhere(ByVal WhereSQL As String) As Schema.TargetTable

			Dim sql As New StringBuilder
			sql.Append("SELECT * FROM [Targets] WHERE ")
			sql.Append(WhereSQL)

			Dim dt As DataTable = AccessDb.GetDataTable(sql.ToString)

			Dim row As DataRow = Nothing
			Dim i As Int32
			Dim table As New Schema.TargetTable

			Dim schemarow As Schema.TargetRow = Nothing
			For i = 0 To dt.Rows.Count - 1
				row = dt.Rows(i)
				schemarow = table.NewTargetRow()
				schemarow.TargetID = dbUtility.NullToZero(row("TargetID"))
				schemarow.DateStamp = dbUtility.NullToDate(row("DateStamp"))
				schemarow.EmployeeID = dbUtility.NullToZero(row("EmployeeID"))
				schemarow.IsEligible = dbUtility.NullToBool(row("IsEligible"))
				schemarow.Name = dbUtility.NullToString(row("Name"))
				schemarow.Value = dbUtility.NullToZero(row("Value"))
				schemarow.Year = dbUtility.NullToZero(row("Year"))
				table.AddTargetRow(schemarow)

			Next i
			Return table

		End Function

#End Region

#Region "GetAllTargets"
		
		''' <summary>
		''' Works like GetTargetsWhere with no filter, returning every row.
		''' </summary>
		Public Function GetAllTargets() As List(Of Common.Business.Target)

			Dim sql As New StringBuilder
			sql.Append("SELECT * FROM [Targets]")

			Dim dt As DataTable = AccessDb.GetDataTable(sql.ToString)

			Dim row As DataRow = Nothing
			Dim biz As Common.Business.Target
			Dim list As New List(Of Common.Business.Target)
			Dim i As Int32

			For i = 0 To dt.Rows.Count - 1
				row = dt.Rows(i)

				biz = New Common.Business.Target
				biz.TargetID = dbUtility.NullToZero(row("TargetID"))
				biz.DateStamp = dbUtility.NullToDate(row("DateStamp"))
				biz.EmployeeID = dbUtility.NullToZero(row("EmployeeID"))
				biz.IsEligible = dbUtility.NullToBool(row("IsEligible"))
				biz.Name = dbUtility.NullToString(row("Name"))
				biz.Value = dbUtility.NullToZero(row("Value"))
				biz.Year = dbUtility.NullToZero(row("Year"))

				list.Add(biz)

			Next

			Return list

		End Function

#End Region

#Region "Insert"
		
		''' <summary>
		''' TargetID is not inserted. The six column names and six values pair by position, and each
		''' value has its own quoting: DateStamp, EmployeeID, Value and Year in single quotes,
		''' IsEligible bare, and Name in double quotes.
		''' </summary>
		Public Function Insert(ByVal biz As Common.Business.Target) As Int32

			Dim sql As New StringBuilder
			sql.Append("INSERT INTO [Targets] ( ")
			sql.Append("[DateStamp], ")
			sql.Append("[EmployeeID], ")
			sql.Append("[IsEligible], ")
			sql.Append("[Name], ")
			sql.Append("[Value], ")
			sql.Append("[Year] ")
			sql.Append(") VALUES ( ")
			sql.Append("'" + biz.DateStamp.ToString() + "'")
			sql.Append(", ")
			sql.Append("'" + biz.EmployeeID.ToString() + "'")
			sql.Append(", ")
			' IsEligible is written with no quotes, exactly as the text its ToString returns.
			sql.Append("" + biz.IsEligible.ToString() + "")
			sql.Append(", ")
			' Inner double quotes in Name are doubled, so Goal "A" becomes "Goal ""A""".
			sql.Append("""" + biz.Name.ToString().Replace("""", """""") + """")
			sql.Append(", ")
			sql.Append("'" + biz.Value.ToString() + "'")
			sql.Append(", ")
			sql.Append("'" + biz.Year.ToString() + "'")
			sql.Append(")")

			Return AccessDb.Insert(sql.ToString, True)

		End Function

#End Region

#Region "Update"
		
		''' <summary>
		''' Overwrites all six data columns of the row with biz.TargetID, quoting each column as
		''' Insert does. Every property of biz replaces the stored value, and an unmatched ID
		''' changes no rows.
		''' </summary>
		Public Sub Update(ByVal biz As Common.Business.Target)

			Dim sql As New StringBuilder
			sql.Append("UPDATE [Targets] ")
			sql.Append(" SET ")
			sql.Append(" [DateStamp]='" + biz.DateStamp.ToString() + "', ")
			sql.Append(" [EmployeeID]='" + biz.EmployeeID.ToString() + "', ")
			sql.Append(" [IsEligible]=" + biz.IsEligible.ToString() + ", ")
			sql.Append(" [Name]=""" + biz.Name.ToString().Replace("""", """""") + """, ")
			sql.Append(" [Value]='" + biz.Value.ToString() + "', ")
			sql.Append(" [Year]='" + biz.Year.ToString() + "' ")
			sql.Append(" WHERE [TargetID]=" + biz.TargetID.ToString())
			AccessDb.Update(sql.ToString)

		End Sub

#End Region

#Region "Delete"
		
		''' <summary>
		''' Sends the DELETE through AccessDb.GetDataTable. The Catch block rethrows with Throw, so
		''' the original exception and its stack trace reach the caller.
		''' </summary>
		Public Sub Delete(ByVal TargetID As Integer)

			Try
				Dim sql As New StringBuilder
				sql.Append("DELETE * FROM [Targets] WHERE ")
				sql.Append(" [TargetID]=" + TargetID.ToString())
				Dim dt As DataTable = AccessDb.GetDataTable(sql.ToString)

			Catch ex As Exception
				Throw
			End Try

		End Sub

		''' <summary>
		''' Deletes every row matching the caller's condition, which is appended verbatim after
		''' WHERE as in GetTargetsWhere.
		''' </summary>
		Public Sub DeleteWhere(ByVal WhereSQL As String)

			Dim sql As New StringBuilder

			sql.Append("DELETE * FROM [Targets] WHERE ")
			sql.Append(WhereSQL)
			Dim dt As DataTable = AccessDb.GetDataTable(sql.ToString)

		End Sub

#End Region

#Region "Misc Functions"
		
		''' <summary>
		''' Returns the number of rows fetched by a full SELECT, which is 0 when the table is empty.
		''' </summary>
		Public Function Count() As Int32

			Dim sql As New StringBuilder
			sql.Append("SELECT * FROM [Targets]")
			Dim dt As DataTable = AccessDb.GetDataTable(sql.ToString)
			Return dt.Rows.Count

		End Function

#End Region


	End Class

End Namespace
