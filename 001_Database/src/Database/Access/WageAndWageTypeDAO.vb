' Maps the Wages and WageTypes tables of an Access database to business objects and back by
' building SQL text and passing it to AccessDb. Each read runs one statement through GetDataTable
' and copies each column of each returned row into a Common.Business object or a Schema typed row,
' passing every value through dbUtility.NullToZero or NullToString. Writes join the object's field
' values into INSERT and UPDATE statements. Wages rows refer to a wage type through WageTypeID,
' which WageTypeDAO.GetWages uses to fetch the wages of one type. No state is kept between calls;
' each method builds its own statement and runs it once.
Option Strict On
Option Explicit On

Namespace Database.Access

#Region "WageDAO"
''' <summary>
''' Reads and writes rows of [Wages]. Every reader copies the same twelve columns into the same
''' fields, so a new column must be added in GetByPrimaryKey, GetWagesWhere, GetWageTableWhere,
''' GetAllWages, Insert, Update and WageTypeDAO.GetWages.
''' </summary>
Public Class WageDAO
	Sub New()
		Call InitializeClass()
	End Sub

    Private Sub InitializeClass()

    End Sub

    ''' <summary>
    ''' Looks up one wage by its key. The id is an Integer, so it goes into the SQL without quotes.
    ''' If no row matches, dt.Rows(0) throws an IndexOutOfRangeException rather than returning
    ''' Nothing.
    ''' </summary>
    Public Function GetByPrimaryKey(ByVal WageID As Integer) As Common.Business.Wage

        Dim sb As New System.Text.StringBuilder

        ' build the select statement
        sb.Append("SELECT * FROM [Wages] WHERE ")
        sb.Append(" [WageID]=" & WageID.ToString)

        ' execute the select
        Dim dt As DataTable = AccessDb.GetDataTable(sb.ToString)
        Dim dr As DataRow = Nothing
        dr = dt.Rows(0)

        ' load the data into a business object
        Dim biz As New Common.Business.Wage
        ' CInt rounds a fractional value to the nearest whole number, with halves going to the
        ' even one, so 2.5 becomes 2 and 3.5 becomes 4. Only the four id and status fields are
        ' converted this way; the others keep the value as NullToZero returns it.
        biz.WageID = CInt(dbUtility.NullToZero(dr("WageID")))
        biz.EmployeeID = CInt(dbUtility.NullToZero(dr("EmployeeID")))
        biz.Federal = dbUtility.NullToZero(dr("Federal"))
        biz.Insurance = dbUtility.NullToZero(dr("Insurance"))
        biz.Medicare = dbUtility.NullToZero(dr("Medicare"))
        biz.Other = dbUtility.NullToZero(dr("Other"))
        biz.OvertimeRate = dbUtility.NullToZero(dr("OvertimeRate"))
        biz.SocialSecurity = dbUtility.NullToZero(dr("SocialSecurity"))
        biz.State = dbUtility.NullToZero(dr("State"))
        biz.TaxStatus = CInt(dbUtility.NullToZero(dr("TaxStatus")))
        biz.Value = dbUtility.NullToZero(dr("Value"))
        biz.WageTypeID = CInt(dbUtility.NullToZero(dr("WageTypeID")))

        Return biz
    End Function


    ''' <summary>
    ''' WhereSQL is appended after WHERE unchanged, so it must be a complete Access SQL condition
    ''' such as [EmployeeID]=5. Any quoting of values inside it is up to the caller.
    ''' </summary>
    Public Function GetWagesWhere(ByVal WhereSQL As String) As List(Of Common.Business.Wage)

        Dim sb As New System.Text.StringBuilder

        ' build the select statement
        sb.Append("SELECT * FROM [Wages] WHERE ")
        sb.Append(WhereSQL)

        ' execute the select
        Dim dt As DataTable = AccessDb.GetDataTable(sb.ToString)
        Dim dr As DataRow = Nothing
        Dim bizList As New List(Of Common.Business.Wage)

        Dim at, i As Integer
        ' loop through the data and load our objects
        at = dt.Rows.Count - 1
        For i = 0 To at
            dr = dt.Rows(i)

            ' create a new business object for each returned row
            Dim biz As New Common.Business.Wage
            biz.WageID = CInt(dbUtility.NullToZero(dr("WageID")))
            biz.EmployeeID = CInt(dbUtility.NullToZero(dr("EmployeeID")))
            biz.Federal = dbUtility.NullToZero(dr("Federal"))
            biz.Insurance = dbUtility.NullToZero(dr("Insurance"))
            biz.Medicare = dbUtility.NullToZero(dr("Medicare"))
            biz.Other = dbUtility.NullToZero(dr("Other"))
            biz.OvertimeRate = dbUtility.NullToZero(dr("OvertimeRate"))
            biz.SocialSecurity = dbUtility.NullToZero(dr("SocialSecurity"))
            biz.State = dbUtility.NullToZero(dr("State"))
            biz.TaxStatus = CInt(dbUtility.NullToZero(dr("TaxStatus")))
            biz.Value = dbUtility.NullToZero(dr("Value"))
            biz.WageTypeID = CInt(dbUtility.NullToZero(dr("WageTypeID")))
            bizList.Add(biz)

        Next
        Return bizList

    End Function

    ''' <summary>
    ''' Runs the same query as GetWagesWhere, but loads the rows into a new Schema.WageTable, for
    ''' callers that need a table rather than a list.
    ''' </summary>
    Public Function GetWageTableWhere(ByVal WhereSQL As String) As Schema.WageTable

        Dim sb As New System.Text.StringBuilder

        ' build the select statement
        sb.Append("SELECT * FROM [Wages] WHERE ")
        sb.Append(WhereSQL)

        ' execute the select
        Dim dt As DataTable = AccessDb.GetDataTable(sb.ToString)
        Dim dr As DataRow = Nothing

        ' add them to our table
        Dim bizTable As New Schema.WageTable
        Dim bizRow As Schema.WageRow = Nothing

        Dim at, i As Integer
        ' loop through the data and load our table
        at = dt.Rows.Count - 1
        For i = 0 To at
            dr = dt.Rows(i)

            ' create our new row, load it, and add it to the table
            bizRow = bizTable.NewWageRow
            bizRow.WageID = CInt(dbUtility.NullToZero(dr("WageID")))
            bizRow.EmployeeID = CInt(dbUtility.NullToZero(dr("EmployeeID")))
            bizRow.Federal = dbUtility.NullToZero(dr("Federal"))
            bizRow.Insurance = dbUtility.NullToZero(dr("Insurance"))
            bizRow.Medicare = dbUtility.NullToZero(dr("Medicare"))
            bizRow.Other = dbUtility.NullToZero(dr("Other"))
            bizRow.OvertimeRate = dbUtility.NullToZero(dr("OvertimeRate"))
            bizRow.SocialSecurity = dbUtility.NullToZero(dr("SocialSecurity"))
            bizRow.State = dbUtility.NullToZero(dr("State"))
            bizRow.TaxStatus = CInt(dbUtility.NullToZero(dr("TaxStatus")))
            bizRow.Value = dbUtility.NullToZero(dr("Value"))
            bizRow.WageTypeID = CInt(dbUtility.NullToZero(dr("WageTypeID")))
            bizTable.AddWageRow(bizRow)

        Next
        Return bizTable

    End Function

    ''' <summary>
    ''' Returns every wage with no filter. The query has no ORDER BY, so the list follows whatever
    ''' order the database returns.
    ''' </summary>
    Public Function GetAllWages() As List(Of Common.Business.Wage)

        Dim sb As New System.Text.StringBuilder

        ' build the select statement
        sb.Append("SELECT * FROM [Wages]")

        ' execute the select
        Dim dt As DataTable = AccessDb.GetDataTable(sb.ToString)
        Dim dr As DataRow = Nothing
        Dim bizList As New List(Of Common.Business.Wage)

        Dim at, i As Integer
        ' loop through the data and load our objects
        at = dt.Rows.Count - 1
        For i = 0 To at
            dr = dt.Rows(i)

            ' create a new business object for each returned row
            Dim biz As New Common.Business.Wage
            biz.WageID = CInt(dbUtility.NullToZero(dr("WageID")))
            biz.EmployeeID = CInt(dbUtility.NullToZero(dr("EmployeeID")))
            biz.Federal = dbUtility.NullToZero(dr("Federal"))
            biz.Insurance = dbUtility.NullToZero(dr("Insurance"))
            biz.Medicare = dbUtility.NullToZero(dr("Medicare"))
            biz.Other = dbUtility.NullToZero(dr("Other"))
            biz.OvertimeRate = dbUtility.NullToZero(dr("OvertimeRate"))
            biz.SocialSecurity = dbUtility.NullToZero(dr("SocialSecurity"))
            biz.State = dbUtility.NullToZero(dr("State"))
            biz.TaxStatus = CInt(dbUtility.NullToZero(dr("TaxStatus")))
            biz.Value = dbUtility.NullToZero(dr("Value"))
            biz.WageTypeID = CInt(dbUtility.NullToZero(dr("WageTypeID")))
            bizList.Add(biz)

        Next
        Return bizList

    End Function

    ''' <summary>
    ''' Instert a record into the database
    ''' </summary>
    ''' <remarks>Returns the new id</remarks>
    ''' 
    Public Function Insert(ByVal biz As Common.Business.Wage) As Integer

        ' build the insert statement
        Dim sb As New System.Text.StringBuilder
        ' WageID is not written here; the new id is read back from AccessDb.Insert below. The
        ' value list that follows must stay in the same order as these eleven columns.
        sb.Append("INSERT INTO [Wages] ( ")
        sb.Append("[EmployeeID], ")
        sb.Append("[Federal], ")
        sb.Append("[Insurance], ")
        sb.Append("[Medicare], ")
        sb.Append("[Other], ")
        sb.Append("[OvertimeRate], ")
        sb.Append("[SocialSecurity], ")
        sb.Append("[State], ")
        sb.Append("[TaxStatus], ")
        sb.Append("[Value], ")
        sb.Append("[WageTypeID] ")
        sb.Append(") VALUES ( ")
        ' Every value, numeric ones included, is written with ToString between single quotes. For
        ' a Double that text follows the current culture, so 1.5 is written as '1.5' under a
        ' culture with a decimal period and as '1,5' under one with a decimal comma.
        sb.Append("'" & biz.EmployeeID.ToString & "'")
        sb.Append(", ")
        sb.Append("'" & biz.Federal.ToString & "'")
        sb.Append(", ")
        sb.Append("'" & biz.Insurance.ToString & "'")
        sb.Append(", ")
        sb.Append("'" & biz.Medicare.ToString & "'")
        sb.Append(", ")
        sb.Append("'" & biz.Other.ToString & "'")
        sb.Append(", ")
        sb.Append("'" & biz.OvertimeRate.ToString & "'")
        sb.Append(", ")
        sb.Append("'" & biz.SocialSecurity.ToString & "'")
        sb.Append(", ")
        sb.Append("'" & biz.State.ToString & "'")
        sb.Append(", ")
        sb.Append("'" & biz.TaxStatus.ToString & "'")
        sb.Append(", ")
        sb.Append("'" & biz.Value.ToString & "'")
        sb.Append(", ")
        sb.Append("'" & biz.WageTypeID.ToString & "'")
        sb.Append(")")

        ' grab the new id on success
        Return CInt(AccessDb.Insert(sb.ToString, True))

    End Function

    ''' <summary>
    ''' Update a record in the database
    ''' </summary>
    ''' 
    Public Sub Update(ByVal biz As Common.Business.Wage)

        ' build the update statement
        Dim sb As New System.Text.StringBuilder
        ' Every column except WageID is overwritten from biz, so a caller must load the full
        ' record before changing a single field. WageID is used only in the WHERE clause, to pick
        ' the row.
        sb.Append("UPDATE [Wages] ")
        sb.Append(" SET ")
        sb.Append(" [EmployeeID]='" & biz.EmployeeID.ToString & "', ")
        sb.Append(" [Federal]='" & biz.Federal.ToString & "', ")
        sb.Append(" [Insurance]='" & biz.Insurance.ToString & "', ")
        sb.Append(" [Medicare]='" & biz.Medicare.ToString & "', ")
        sb.Append(" [Other]='" & biz.Other.ToString & "', ")
        sb.Append(" [OvertimeRate]='" & biz.OvertimeRate.ToString & "', ")
        sb.Append(" [SocialSecurity]='" & biz.SocialSecurity.ToString & "', ")
        sb.Append(" [State]='" & biz.State.ToString & "', ")
        sb.Append(" [TaxStatus]='" & biz.TaxStatus.ToString & "', ")
        sb.Append(" [Value]='" & biz.Value.ToString & "', ")
        sb.Append(" [WageTypeID]='" & biz.WageTypeID.ToString & "' ")
        sb.Append(" WHERE [WageID]=" & biz.WageID.ToString)
        AccessDb.Update(sb.ToString)

    End Sub

    ''' <summary>
    ''' Delete a record from the database
    ''' </summary>
    Public Sub Delete(ByVal WageID As Integer)
        ' Any exception from building or running this delete is caught and rethrown, so it
        ' reaches the caller, as errors from DeleteWhere do.
        Try
            Dim sb As New System.Text.StringBuilder

            sb.Append("DELETE * FROM [Wages] WHERE ")
            sb.Append(" [WageID]=" & WageID.ToString)
            ' The DELETE text is run through GetDataTable, the same call the readers use, and
            ' nothing is returned to the caller.
            AccessDb.GetDataTable(sb.ToString)

        Catch exp As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Removes every wage row that matches WhereSQL. The condition is appended verbatim, as in
    ''' GetWagesWhere.
    ''' </summary>
    Public Sub DeleteWhere(ByVal WhereSQL As String)
        Dim sb As New System.Text.StringBuilder

        sb.Append("DELETE * FROM [Wages] WHERE ")
        sb.Append(WhereSQL)
        AccessDb.GetDataTable(sb.ToString)
    End Sub

	''' <summary>
	''' Counts by loading every row of [Wages] and returning dt.Rows.Count, so an empty table gives
	''' 0.
	''' </summary>
	Public Function Count() As Integer

		Dim sb As New System.Text.StringBuilder

		sb.Append("SELECT * FROM [Wages]")

		Dim dt As DataTable = AccessDb.GetDataTable(sb.ToString)

		Return dt.Rows.Count

	End Function

End Class
#End Region

#Region "WageTypeDAO"
''' <summary>
''' Follows the same pattern as WageDAO, for [WageTypes]. Its two text columns are read through
''' NullToString and are written in double quotes, with embedded quotes doubled. GetWages follows
''' WageTypeID from a type to its wages.
''' </summary>
Public Class WageTypeDAO
	Sub New()
		Call InitializeClass()
	End Sub

    Private Sub InitializeClass()

    End Sub

    ''' <summary>
    ''' Works as WageDAO.GetByPrimaryKey does. An id with no matching row makes dt.Rows(0) throw.
    ''' </summary>
    Public Function GetByPrimaryKey(ByVal WageTypeID As Integer) As Common.Business.WageType

        Dim sb As New System.Text.StringBuilder

        ' build the select statement
        sb.Append("SELECT * FROM [WageTypes] WHERE ")
        sb.Append(" [WageTypeID]=" & WageTypeID.ToString)

        ' execute the select
        Dim dt As DataTable = AccessDb.GetDataTable(sb.ToString)
        Dim dr As DataRow = Nothing
        dr = dt.Rows(0)

        ' load the data into a business object
        Dim biz As New Common.Business.WageType
        biz.WageTypeID = CInt(dbUtility.NullToZero(dr("WageTypeID")))
        biz.Description = dbUtility.NullToString(dr("Description"))
        ' Description and Name use NullToString rather than NullToZero, since Insert and Update
        ' treat them as strings.
        biz.Name = dbUtility.NullToString(dr("Name"))

        Return biz
    End Function


    ''' <summary>
    ''' Runs the caller's condition verbatim after WHERE and returns one WageType per row. With no
    ''' match, the list is empty.
    ''' </summary>
    Public Function GetWageTypesWhere(ByVal WhereSQL As String) As List(Of Common.Business.WageType)

        Dim sb As New System.Text.StringBuilder

        ' build the select statement
        sb.Append("SELECT * FROM [WageTypes] WHERE ")
        sb.Append(WhereSQL)

        ' execute the select
        Dim dt As DataTable = AccessDb.GetDataTable(sb.ToString)
        Dim dr As DataRow = Nothing
        Dim bizList As New List(Of Common.Business.WageType)

        Dim at, i As Integer
        ' loop through the data and load our objects
        at = dt.Rows.Count - 1
        For i = 0 To at
            dr = dt.Rows(i)

            ' create a new business object for each returned row
            Dim biz As New Common.Business.WageType
            biz.WageTypeID = CInt(dbUtility.NullToZero(dr("WageTypeID")))
            biz.Description = dbUtility.NullToString(dr("Description"))
            biz.Name = dbUtility.NullToString(dr("Name"))
            bizList.Add(biz)

        Next
        Return bizList

    End Function

    ''' <summary>
    ''' Loads the same rows as GetWageTypesWhere, but into a new Schema.WageTypeTable. Each row is
    ''' filled before AddWageTypeRow adds it.
    ''' </summary>
    Public Function GetWageTypeTableWhere(ByVal WhereSQL As String) As Schema.WageTypeTable

        Dim sb As New System.Text.StringBuilder

        ' build the select statement
        sb.Append("SELECT * FROM [WageTypes] WHERE ")
        sb.Append(WhereSQL)

        ' execute the select
        Dim dt As DataTable = AccessDb.GetDataTable(sb.ToString)
        Dim dr As DataRow = Nothing

        ' add them to our table
        Dim bizTable As New Schema.WageTypeTable
        Dim bizRow As Schema.WageTypeRow = Nothing

        Dim at, i As Integer
        ' loop through the data and load our table
        at = dt.Rows.Count - 1
        For i = 0 To at
            dr = dt.Rows(i)

            ' create our new row, load it, and add it to the table
            bizRow = bizTable.NewWageTypeRow
            bizRow.WageTypeID = CInt(dbUtility.NullToZero(dr("WageTypeID")))
            bizRow.Description = dbUtility.NullToString(dr("Description"))
            bizRow.Name = dbUtility.NullToString(dr("Name"))
            bizTable.AddWageTypeRow(bizRow)

        Next
        Return bizTable

    End Function

    ''' <summary>
    ''' Returns every wage type, in the order the database returns them.
    ''' </summary>
    Public Function GetAllWageTypes() As List(Of Common.Business.WageType)

        Dim sb As New System.Text.StringBuilder

        ' build the select statement
        sb.Append("SELECT * FROM [WageTypes]")

        ' execute the select
        Dim dt As DataTable = AccessDb.GetDataTable(sb.ToString)
        Dim dr As DataRow = Nothing
        Dim bizList As New List(Of Common.Business.WageType)

        Dim at, i As Integer
        ' loop through the data and load our objects
        at = dt.Rows.Count - 1
        For i = 0 To at
            dr = dt.Rows(i)

            ' create a new business object for each returned row
            Dim biz As New Common.Business.WageType
            biz.WageTypeID = CInt(dbUtility.NullToZero(dr("WageTypeID")))
            biz.Description = dbUtility.NullToString(dr("Description"))
            biz.Name = dbUtility.NullToString(dr("Name"))
            bizList.Add(biz)

        Next
        Return bizList

    End Function

    ''' <summary>
    ''' Instert a record into the database
    ''' </summary>
    ''' <remarks>Returns the new id</remarks>
    ''' 
    Public Function Insert(ByVal biz As Common.Business.WageType) As Integer

        ' build the insert statement
        Dim sb As New System.Text.StringBuilder
        ' WageTypeID is not written; the new id comes back from AccessDb.Insert.
        sb.Append("INSERT INTO [WageTypes] ( ")
        sb.Append("[Description], ")
        sb.Append("[Name] ")
        sb.Append(") VALUES ( ")
        ' Each text value is wrapped in double quotes, and each embedded double quote is doubled,
        ' so a Name of ab"c is written as "ab""c". Calling ToString on a Description of Nothing
        ' throws a NullReferenceException here, before any SQL runs.
        sb.Append("""" & biz.Description.ToString.Replace("""", """""") & """")
        sb.Append(", ")
        sb.Append("""" & biz.Name.ToString.Replace("""", """""") & """")
        sb.Append(")")

        ' grab the new id on success
        Return CInt(AccessDb.Insert(sb.ToString, True))

    End Function

    ''' <summary>
    ''' Update a record in the database
    ''' </summary>
    ''' 
    Public Sub Update(ByVal biz As Common.Business.WageType)

        ' build the update statement
        Dim sb As New System.Text.StringBuilder
        sb.Append("UPDATE [WageTypes] ")
        sb.Append(" SET ")
        ' Uses the same quote doubling as Insert. Both text columns are always overwritten, and
        ' WageTypeID is used only to select the row.
        sb.Append(" [Description]=""" & biz.Description.ToString.Replace("""", """""") & """, ")
        sb.Append(" [Name]=""" & biz.Name.ToString.Replace("""", """""") & """ ")
        sb.Append(" WHERE [WageTypeID]=" & biz.WageTypeID.ToString)
        AccessDb.Update(sb.ToString)

    End Sub

    ''' <summary>
    ''' Delete a record from the database
    ''' </summary>
    Public Sub Delete(ByVal WageTypeID As Integer)
        ' Any exception here is caught and rethrown, so it reaches the caller, as errors from
        ' DeleteWhere do.
        Try
            Dim sb As New System.Text.StringBuilder

            sb.Append("DELETE * FROM [WageTypes] WHERE ")
            sb.Append(" [WageTypeID]=" & WageTypeID.ToString)
            ' As in WageDAO.Delete, the statement is run through GetDataTable and its result is
            ' discarded.
            AccessDb.GetDataTable(sb.ToString)

        Catch exp As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Removes every wage type that matches WhereSQL, appended verbatim. Wages rows that refer to
    ''' those types are not touched by this statement.
    ''' </summary>
    Public Sub DeleteWhere(ByVal WhereSQL As String)
        Dim sb As New System.Text.StringBuilder

        sb.Append("DELETE * FROM [WageTypes] WHERE ")
        sb.Append(WhereSQL)
        AccessDb.GetDataTable(sb.ToString)
    End Sub

    'Get Associated Wages
    Public Function GetWages(ByVal biz As Common.Business.WageType) As List(Of Common.Business.Wage)

        ' Only biz.WageTypeID is read, so a WageType object that carries just its id is enough.
        ' The filter returns the Wages rows whose WageTypeID equals that id.
        Dim sb As New System.Text.StringBuilder
        sb.Append("SELECT * FROM [Wages] ")
        sb.Append(" WHERE ")
        sb.Append(" [Wages].[WageTypeID]=" & biz.WageTypeID.ToString)

        ' execute the select
        Dim dt As DataTable = AccessDb.GetDataTable(sb.ToString)

        ' create our list to load with business objects
        Dim bizList As New List(Of Common.Business.Wage)

        Dim at, i As Integer
        ' loop through the data and load our objects
        at = dt.Rows.Count - 1
        ' With no matching wages, at is -1 and an empty list is returned.
        Dim dr As DataRow
        For i = 0 To at
            dr = dt.Rows(i)

            ' Unlike the WageDAO readers, this builds each Wage through its twelve-argument
            ' constructor. The locals must therefore be passed in the constructor's parameter
            ' order, and swapping two Double arguments would still compile.
            Dim WageID As Integer = CInt(dbUtility.NullToZero(dr("WageID")))
            Dim EmployeeID As Integer = CInt(dbUtility.NullToZero(dr("EmployeeID")))
            Dim Federal As Double = dbUtility.NullToZero(dr("Federal"))
            Dim Insurance As Double = dbUtility.NullToZero(dr("Insurance"))
            Dim Medicare As Double = dbUtility.NullToZero(dr("Medicare"))
            Dim Other As Double = dbUtility.NullToZero(dr("Other"))
            Dim OvertimeRate As Double = dbUtility.NullToZero(dr("OvertimeRate"))
            Dim SocialSecurity As Double = dbUtility.NullToZero(dr("SocialSecurity"))
            Dim State As Double = dbUtility.NullToZero(dr("State"))
            Dim TaxStatus As Integer = CInt(dbUtility.NullToZero(dr("TaxStatus")))
            Dim Value As Double = dbUtility.NullToZero(dr("Value"))
            Dim WageTypeID As Integer = CInt(dbUtility.NullToZero(dr("WageTypeID")))
            bizList.Add(New Common.Business.Wage(WageID, EmployeeID, Federal, Insurance, Medicare, Other, OvertimeRate, SocialSecurity, State, TaxStatus, Value, WageTypeID))

        Next
        Return bizList

    End Function


	''' <summary>
	''' Counts wage types by loading every row of [WageTypes] and returning dt.Rows.Count. An empty
	''' table gives 0.
	''' </summary>
	Public Function Count() As Integer

		Dim sb As New System.Text.StringBuilder

		sb.Append("SELECT * FROM [WageTypes]")

		Dim dt As DataTable = AccessDb.GetDataTable(sb.ToString)

		Return dt.Rows.Count

	End Function

End Class
#End Region

End Namespace
