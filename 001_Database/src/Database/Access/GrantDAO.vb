Imports System
Imports System.Data
Imports System.Text
Imports Common.Business
Imports Schema
Imports Microsoft.VisualBasic

Namespace Database.Access
	''' <summary>
	''' GrantDAO.
	''' </summary>
	Public Class GrantDAO
#Region "Constructor"
        ''' <summary>
        ''' Creates an instance of the <see cref="GrantDAO"/> class.
        ''' </summary>
        Public Sub New()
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
		''' <param name="GrantID">GrantID (Primary Key)</param>
		''' <returns>Grant</returns> 
        Public Function GetByPrimaryKey(ByVal GrantID As Integer) As Grant
			Dim sql As New StringBuilder
			sql.Append("SELECT * FROM [Grants] WHERE ")
			sql.Append(" [GrantID]=" & GrantID.ToString)

			Dim dt As DataTable = AccessDb.GetDataTable(sql.ToString)
			Dim dr As DataRow = Nothing

			If dt.Rows.Count = 0 Then Return Nothing
			dr = dt.Rows(0)

			Dim biz As New Grant
			biz.GrantID = CInt(dbUtility.NullToZero(dr("GrantID")))
			biz.DateStamp = dbUtility.NullToDate(dr("DateStamp"))
			biz.EligibilityDate = dbUtility.NullToDate(dr("EligibilityDate"))
			biz.EmployeeID = CInt(dbUtility.NullToZero(dr("EmployeeID")))
			biz.IsEnrolled = dbUtility.NullToBool(dr("IsEnrolled"))
			biz.Notes = dbUtility.NullToString(dr("Notes"))
			biz.Number = dbUtility.NullToString(dr("Number"))
			biz.Value = dbUtility.NullToZero(dr("Value"))
			Return biz
		End Function 'GetByPrimaryKey
#End Region 'GetByPrimaryKey

#Region "GetGrantsWhere"
		''' <summary>
		''' Gets a collection of Grant instances
		''' using a custom where clause.
		''' </summary>
		''' <param name="WhereSQL">WhereSQL</param>
		''' <returns>List(Of Grant)</returns> 
        Public Function GetGrantsWhere(ByVal WhereSQL As String) As List(Of Grant)
			Dim sql As New StringBuilder
			sql.Append("SELECT * FROM [Grants] WHERE ")
			sql.Append(WhereSQL)

			Dim dt As DataTable = AccessDb.GetDataTable(sql.ToString)
			Dim dr As DataRow = Nothing
			Dim i As Integer = 0

			Dim col As New List(Of Grant)

			For i = 0 To dt.Rows.Count - 1
				dr = dt.Rows(i)
				Dim biz As New Grant
				biz.GrantID = CInt(dbUtility.NullToZero(dr("GrantID")))
				biz.DateStamp = dbUtility.NullToDate(dr("DateStamp"))
				biz.EligibilityDate = dbUtility.NullToDate(dr("EligibilityDate"))
				biz.EmployeeID = CInt(dbUtility.NullToZero(dr("EmployeeID")))
				biz.IsEnrolled = dbUtility.NullToBool(dr("IsEnrolled"))
				biz.Notes = dbUtility.NullToString(dr("Notes"))
				biz.Number = dbUtility.NullToString(dr("Number"))
				biz.Value = dbUtility.NullToZero(dr("Value"))
				col.Add(biz)
			Next
			Return col
		End Function 'GetGrantsWhere
#End Region 'GetGrantsWhere

#Region "GetGrantTableWhere"
		''' <summary>
		''' Gets a Schema.GrantTable from the database with
		''' addition where clause search criteria provided.
		''' </summary>
		''' <param name="WhereSQL">WhereSQL</param>
		''' <returns>Schema.GrantTable</returns>
        Public Function GetGrantTableWhere(ByVal WhereSQL As String) As GrantTable
			Dim sql As New StringBuilder
			sql.Append("SELECT * FROM [Grants] WHERE ")
			sql.Append(WhereSQL)

			Dim dt As DataTable = AccessDb.GetDataTable(sql.ToString)
			Dim dr As DataRow = Nothing
			Dim i As Integer = 0

			Dim table As New Schema.GrantTable
			Dim row As Schema.GrantRow = Nothing

			For i = 0 To dt.Rows.Count - 1
				dr = dt.Rows(i)
				row = table.NewGrantRow
				row.GrantID = CInt(dbUtility.NullToZero(dr("GrantID")))
				row.DateStamp = dbUtility.NullToDate(dr("DateStamp"))
				row.EligibilityDate = dbUtility.NullToDate(dr("EligibilityDate"))
				row.EmployeeID = CInt(dbUtility.NullToZero(dr("EmployeeID")))
				row.IsEnrolled = dbUtility.NullToBool(dr("IsEnrolled"))
				row.Notes = dbUtility.NullToString(dr("Notes"))
				row.Number = dbUtility.NullToString(dr("Number"))
				row.Value = dbUtility.NullToZero(dr("Value"))
				table.AddGrantRow(row)
			Next
			Return table
		End Function 'GetGrantTableWhere
#End Region 'GetGrantTableWhere

#Region "GetAllGrants"
		''' <summary>
		''' Gets all Grant instances.
		''' </summary>
		''' <returns>Grant</returns> 
        Public Function GetAllGrants() As List(Of Grant)
			Dim sql As New StringBuilder
			sql.Append("SELECT * FROM [Grants]")

			Dim dt As DataTable = AccessDb.GetDataTable(sql.ToString)
			Dim dr As DataRow = Nothing
			Dim i As Integer = 0
			Dim col As New List(Of Grant)

			For i = 0 To dt.Rows.Count - 1
				dr = dt.Rows(i)
				Dim biz As New Grant
				biz.GrantID = CInt(dbUtility.NullToZero(dr("GrantID")))
				biz.DateStamp = dbUtility.NullToDate(dr("DateStamp"))
				biz.EligibilityDate = dbUtility.NullToDate(dr("EligibilityDate"))
				biz.EmployeeID = CInt(dbUtility.NullToZero(dr("EmployeeID")))
				biz.IsEnrolled = dbUtility.NullToBool(dr("IsEnrolled"))
				biz.Notes = dbUtility.NullToString(dr("Notes"))
				biz.Number = dbUtility.NullToString(dr("Number"))
				biz.Value = dbUtility.NullToZero(dr("Value"))
				col.Add(biz)
			Next
			Return col		
		End Function 'GetAllGrants
#End Region 'GetAllGrants

#Region "Insert"
		''' <summary>
		''' Inserts a database record and an Business object.
		''' </summary>
		''' <param name="biz">Grant Object</param>
        ''' <returns>Primary Key of the Inserted Record.</returns> 
        Public Function Insert(ByVal biz As Grant) As Int32
            Dim sql As New StringBuilder
            sql.Append("INSERT INTO [Grants] ( ")
            sql.Append("[DateStamp], ")
            sql.Append("[EligibilityDate], ")
            sql.Append("[EmployeeID], ")
            sql.Append("[IsEnrolled], ")
            sql.Append("[Notes], ")
            sql.Append("[Number], ")
            sql.Append("[Value] ")
            sql.Append(") VALUES ( ")
            sql.Append("'" & biz.DateStamp.ToString("yyyy-MM-dd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "'")
            sql.Append(", ")
            sql.Append("'" & biz.EligibilityDate.ToString("yyyy-MM-dd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "'")
            sql.Append(", ")
            sql.Append("'" & biz.EmployeeID.ToString & "'")
            sql.Append(", ")
            sql.Append("" & biz.IsEnrolled.ToString & "")
            sql.Append(", ")
            sql.Append("""" & biz.Notes.ToString.Replace("""", """""") & """")
            sql.Append(", ")
            sql.Append("""" & biz.Number.ToString.Replace("""", """""") & """")
            sql.Append(", ")
            sql.Append("'" & biz.Value.ToString & "'")
            sql.Append(")")

            Return CInt(AccessDb.Insert(sql.ToString, True))
        End Function 'Insert
#End Region 'Insert

#Region "Update"
		''' <summary>
		''' Updates a database record from an Business instance.
		''' </summary>
        ''' <param name="biz">Grant instance to Update</param> 
        Public Sub Update(ByVal biz As Grant)
			Dim sql As New StringBuilder
			sql.Append("UPDATE [Grants] ")
			sql.Append(" SET ")
			sql.Append(" [DateStamp]='" & biz.DateStamp.ToString("yyyy-MM-dd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "', ")
			sql.Append(" [EligibilityDate]='" & biz.EligibilityDate.ToString("yyyy-MM-dd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "', ")
			sql.Append(" [EmployeeID]='" & biz.EmployeeID.ToString & "', ")
			sql.Append(" [IsEnrolled]=" & biz.IsEnrolled.ToString & ", ")
			sql.Append(" [Notes]=""" & biz.Notes.ToString.Replace("""", """""") & """, ")
			sql.Append(" [Number]=""" & biz.Number.ToString.Replace("""", """""") & """, ")
			sql.Append(" [Value]='" & biz.Value.ToString & "' ")
			sql.Append(" WHERE [GrantID]=" & biz.GrantID.ToString)

			AccessDb.Update(sql.ToString)
		End Sub 'Update
#End Region 'Update

#Region "Delete 1 Template"
		''' <summary>
		''' Deletes a Business object from the database.
		''' </summary>
		''' <param name="GrantID">GrantID (Primary Key)</param>
        Public Sub Delete(ByVal GrantID As Integer)
            Try
                Dim sql As New StringBuilder
                sql.Append("DELETE * FROM [Grants] WHERE ")
                sql.Append(" [GrantID]=" & GrantID.ToString)

                AccessDb.GetDataTable(sql.ToString)

            Catch e As System.Exception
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
            sql.Append("DELETE * FROM [Grants] WHERE ")
            sql.Append(WhereSQL)

            AccessDb.GetDataTable(sql.ToString)
		End Sub 'Delete2
#End Region 'Delete 2 DeleteWhere

#Region "Count"
		''' <summary>
		''' Gets a record count of the Grants table
		''' </summary>
		Public Function Count() As Integer
			Dim sql As New StringBuilder
			sql.Append("SELECT * FROM [Grants]")

			Dim dt As DataTable = AccessDb.GetDataTable(sql.ToString)
			Return dt.Rows.Count
		End Function 'Count
#End Region 'Count

	End Class 'GrantDAO
End Namespace
