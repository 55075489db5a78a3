Option Explicit On

Imports System
Imports System.Data
Imports System.Data.OleDb
Imports System.Text
Imports Database
Imports Common.Business
Imports Schema
Imports Common.Collections

Namespace Database.Access
''' <summary>
''' Reads and writes the [Countries] table through the shared AccessDb helper. Each method builds
''' its SQL statement as text and copies the result columns onto Common.Business.Country objects,
''' typed Schema rows, or related District and Location objects.
''' </summary>
Public Class CountryDAO

    Public Sub New()
        Me.InitializeClass()
    End Sub
    Private Sub InitializeClass()
    End Sub

    ''' <summary>
    ''' For CountryID 7 the query text is SELECT * FROM [Countries] WHERE  [CountryID]=7. Only the
    ''' first returned row is mapped, and each column passes through a dbUtility conversion before
    ''' it is assigned.
    ''' </summary>
    Public Function [GetByPrimaryKey](ByVal CountryID As Integer) As Common.Business.Country
        Dim strSQL As New StringBuilder
        strSQL.Append("SELECT * FROM [Countries] WHERE ")
        strSQL.Append(" [CountryID]=" & CountryID.ToString & "")

        Dim dt As DataTable = AccessDb.GetDataTable(strSQL.ToString)
        Dim dr As DataRow = Nothing

        ' Checking the row count first keeps dt.Rows(0) from throwing on an empty result, so a
        ' missing ID returns Nothing rather than an exception.
        If dt.Rows.Count = 0 Then Return Nothing
        dr = dt.Rows(0)
        Dim objReturn As New Common.Business.Country
        objReturn.CountryID = dbUtility.NullToZero(dr("CountryID"))
        objReturn.Code = dbUtility.NullToString(dr("Code"))
        objReturn.IsActive = dbUtility.NullToBool(dr("IsActive"))
        objReturn.Name = dbUtility.NullToString(dr("Name"))
        objReturn.ShortName = dbUtility.NullToString(dr("ShortName"))

        Return objReturn
    End Function

    ''' <summary>
    ''' WhereSQL is appended verbatim after WHERE, so callers pass only a complete condition in
    ''' Access SQL with text values already quoted. For example [IsActive]=True yields SELECT * FROM
    ''' [Countries] WHERE [IsActive]=True. When no row matches, the result is an empty list, not
    ''' Nothing.
    ''' </summary>
    Public Function [GetCountriesWhere](ByVal WhereSQL As String) As List(Of Common.Business.Country)
        Dim strSQL As New StringBuilder
        strSQL.Append("SELECT * FROM [Countries] WHERE ")
        strSQL.Append(WhereSQL)

        Dim dt As DataTable = AccessDb.GetDataTable(strSQL.ToString)
        Dim dr As DataRow = Nothing

        Dim objReturn As New List(Of Common.Business.Country)

        Dim i As Integer
        For i = 0 To dt.Rows.Count - 1
            dr = dt.Rows(i)
            ' A fresh Country is created for each row so that list entries are distinct objects.
            ' The column-to-property mapping is repeated in GetByPrimaryKey, GetCountryTableWhere
            ' and GetAllCountries, so a new column has to be added in all four places.
            Dim biz As New Common.Business.Country
            biz.CountryID = dbUtility.NullToZero(dr("CountryID"))
            biz.Code = dbUtility.NullToString(dr("Code"))
            biz.IsActive = dbUtility.NullToBool(dr("IsActive"))
            biz.Name = dbUtility.NullToString(dr("Name"))
            biz.ShortName = dbUtility.NullToString(dr("ShortName"))
            objReturn.Add(biz)
        Next

        Return objReturn
    End Function

    ''' <summary>
    ''' Uses the same filter rule as GetCountriesWhere, but copies the rows into a
    ''' Schema.CountryTable instead of business objects.
    ''' </summary>
    Public Function [GetCountryTableWhere](ByVal WhereSQL As String) As Schema.CountryTable
        Dim strSQL As New StringBuilder
        strSQL.Append("SELECT * FROM [Countries] WHERE ")
        strSQL.Append(WhereSQL)

        Dim dt As DataTable = AccessDb.GetDataTable(strSQL.ToString)
        Dim dr As DataRow = Nothing
        Dim objReturn As New Schema.CountryTable
        Dim objRow As Schema.CountryRow = Nothing

        Dim i As Integer
        For i = 0 To dt.Rows.Count - 1
            dr = dt.Rows(i)
            ' NewCountryRow only creates a row shaped like the table. The row becomes part of
            ' objReturn when AddCountryRow runs at the end of the loop.
            objRow = objReturn.NewCountryRow

            objRow.CountryID = dbUtility.NullToZero(dr("CountryID"))
            objRow.Code = dbUtility.NullToString(dr("Code"))
            objRow.IsActive = dbUtility.NullToBool(dr("IsActive"))
            objRow.Name = dbUtility.NullToString(dr("Name"))
            objRow.ShortName = dbUtility.NullToString(dr("ShortName"))

            objReturn.AddCountryRow(objRow)
        Next

        Return objReturn
    End Function

    ''' <summary>
    ''' Without a WHERE clause, every row of [Countries] is returned, whether active or not.
    ''' </summary>
    Public Function [GetAllCountries]() As List(Of Common.Business.Country)
        Dim strSQL As New StringBuilder
        strSQL.Append("SELECT * FROM [Countries]")

        Dim dt As DataTable = AccessDb.GetDataTable(strSQL.ToString)
        Dim dr As DataRow = Nothing

        Dim objReturn As New List(Of Common.Business.Country)

        Dim i As Integer
        For i = 0 To dt.Rows.Count - 1
            dr = dt.Rows(i)
            Dim biz As New Common.Business.Country
            biz.CountryID = dbUtility.NullToZero(dr("CountryID"))
            biz.Code = dbUtility.NullToString(dr("Code"))
            biz.IsActive = dbUtility.NullToBool(dr("IsActive"))
            biz.Name = dbUtility.NullToString(dr("Name"))
            biz.ShortName = dbUtility.NullToString(dr("ShortName"))
            objReturn.Add(biz)
        Next

        Return objReturn
    End Function

    ''' <summary>
    ''' CountryID is left out of the column list, so the database supplies its value. The Integer
    ''' result is whatever AccessDb.Insert returns for this statement when its second argument is
    ''' True.
    ''' </summary>
    Public Function [Insert](ByVal biz As Common.Business.Country) As Integer
        Dim strSQL As New StringBuilder
        strSQL.Append("INSERT INTO [Countries] ( ")
        strSQL.Append("[Code], ")
        strSQL.Append("[IsActive], ")
        strSQL.Append("[Name], ")
        strSQL.Append("[ShortName] ")
        strSQL.Append(") VALUES ( ")
        ' Text values go in double-quoted literals, and each embedded double quote is doubled. A
        ' Code of A"B therefore becomes "A""B". ToString is called on Code, Name and ShortName, so
        ' these must be set before Insert or Update runs.
        strSQL.Append("""" & biz.Code.ToString.Replace("""", """""") & """")
        strSQL.Append(", ")
        ' The Boolean is written unquoted as True or False, which Access SQL reads as a Boolean
        ' literal.
        strSQL.Append("" & biz.IsActive.ToString & "")
        strSQL.Append(", ")
        strSQL.Append("""" & biz.Name.ToString.Replace("""", """""") & """")
        strSQL.Append(", ")
        strSQL.Append("""" & biz.ShortName.ToString.Replace("""", """""") & """")
        strSQL.Append(")")

        Return AccessDb.Insert(strSQL.ToString, True)
    End Function

    ''' <summary>
    ''' Overwrites Code, IsActive, Name and ShortName of the row whose CountryID equals
    ''' biz.CountryID, using the same quoting rules as Insert. CountryID itself is never changed,
    ''' and an ID with no matching row leaves the table unchanged.
    ''' </summary>
    Public Sub [Update](ByVal biz As Common.Business.Country)
        Dim strSQL As New StringBuilder

        strSQL.Append("UPDATE [Countries] ")
        strSQL.Append(" SET ")
        strSQL.Append(" [Code]=""" & biz.Code.ToString.Replace("""", """""") & """, ")
        strSQL.Append(" [IsActive]=" & biz.IsActive.ToString & ", ")
        strSQL.Append(" [Name]=""" & biz.Name.ToString.Replace("""", """""") & """, ")
        strSQL.Append(" [ShortName]=""" & biz.ShortName.ToString.Replace("""", """""") & """ ")
        ' The key is taken from the object, so biz must carry an ID that exists in the database,
        ' such as one loaded by GetByPrimaryKey.
        strSQL.Append(" WHERE [CountryID]=" & biz.CountryID.ToString)

        AccessDb.Update(strSQL.ToString)
    End Sub

    ''' <summary>
    ''' The DELETE statement is passed to AccessDb.GetDataTable and the returned table is ignored.
    ''' The catch block rethrows the same exception, so callers see the original error.
    ''' </summary>
    Public Sub [Delete](ByVal CountryID As Integer)
        Try
            Dim strSQL As New StringBuilder

            strSQL.Append("DELETE * FROM [Countries] WHERE ")
            strSQL.Append(" [CountryID]=" & CountryID.ToString & "")
            AccessDb.GetDataTable(strSQL.ToString)

        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Removes every row matching the caller's condition, which is appended after WHERE exactly as
    ''' given. For example, [IsActive]=False deletes all inactive countries in one statement.
    ''' </summary>
    Public Sub [DeleteWhere](ByVal WhereSQL As String)
        Dim strSQL As New StringBuilder
        strSQL.Append("DELETE * FROM [Countries] WHERE ")
        strSQL.Append(WhereSQL)

        AccessDb.GetDataTable(strSQL.ToString)
    End Sub

    ''' <summary>
    ''' Only biz.CountryID is read from the argument; it is matched against [Districts].[CountryID].
    ''' Each District is built through its positional constructor, so the argument order on that
    ''' call must follow the constructor's parameter order.
    ''' </summary>
    Public Function [GetDistricts] _
        (ByVal biz As Common.Business.Country) As List(Of Common.Business.District)

        Dim strSQL As New StringBuilder
        strSQL.Append("SELECT * FROM [Districts] ")
        strSQL.Append(" WHERE ")
        strSQL.Append(" [Districts].[CountryID]=" & biz.CountryID.ToString & "")
        Dim dt As DataTable = AccessDb.GetDataTable(strSQL.ToString)

        Dim objReturn As New List(Of Common.Business.District)

        Dim i As Integer
        For i = 0 To dt.Rows.Count - 1
            Dim dr As DataRow = dt.Rows(i)

            Dim intDistrictID As Integer = dbUtility.NullToZero(dr("DistrictID"))
            Dim intCountryID As Integer = dbUtility.NullToZero(dr("CountryID"))
            Dim strName As String = dbUtility.NullToString(dr("Name"))
            Dim strShortName As String = dbUtility.NullToString(dr("ShortName"))

            objReturn.Add(New Common.Business.District _
                (intDistrictID, intCountryID, strName, strShortName))

        Next

        Return objReturn
    End Function

    ''' <summary>
    ''' Follows the same pattern for [Locations]. Fourteen columns are read into locals and passed
    ''' positionally to the Location constructor, and the argument order must match its parameters.
    ''' </summary>
    Public Function [GetLocations] _
        (ByVal biz As Common.Business.Country) As List(Of Common.Business.Location)

        Dim strSQL As New StringBuilder
        strSQL.Append("SELECT * FROM [Locations] ")
        strSQL.Append(" WHERE ")
        strSQL.Append(" [Locations].[CountryID]=" & biz.CountryID.ToString & "")
        Dim dt As DataTable = AccessDb.GetDataTable(strSQL.ToString)

        Dim objReturn As New List(Of Common.Business.Location)

        Dim i As Integer
        For i = 0 To dt.Rows.Count - 1
            Dim dr As DataRow = dt.Rows(i)

            Dim intLocationID As Integer = dbUtility.NullToZero(dr("LocationID"))
            Dim strAddress1 As String = dbUtility.NullToString(dr("Address1"))
            Dim strAddress2 As String = dbUtility.NullToString(dr("Address2"))
            Dim strAddress3 As String = dbUtility.NullToString(dr("Address3"))
            Dim intCompanyID As Integer = dbUtility.NullToZero(dr("CompanyID"))
            Dim intCountryID As Integer = dbUtility.NullToZero(dr("CountryID"))
            Dim strFaxNumber As String = dbUtility.NullToString(dr("FaxNumber"))
            Dim strLocality As String = dbUtility.NullToString(dr("Locality"))
            Dim strName As String = dbUtility.NullToString(dr("Name"))
            Dim strPhone1 As String = dbUtility.NullToString(dr("Phone1"))
            Dim strPhone2 As String = dbUtility.NullToString(dr("Phone2"))
            Dim strPostalCode As String = dbUtility.NullToString(dr("PostalCode"))
            Dim strShortName As String = dbUtility.NullToString(dr("ShortName"))
            Dim strTerritory As String = dbUtility.NullToString(dr("Territory"))

            objReturn.Add(New Common.Business.Location _
                (intLocationID, strAddress1, strAddress2, strAddress3, _
                intCompanyID, intCountryID, strFaxNumber, strLocality, strName, _
                strPhone1, strPhone2, strPostalCode, strShortName, strTerritory))

        Next

        Return objReturn
    End Function

    ''' <summary>
    ''' Loads every row of [Countries] and returns the number of rows, which is 0 for an empty
    ''' table.
    ''' </summary>
    Public Function Count() As Integer
        Dim strSQL As New StringBuilder
        strSQL.Append("SELECT * FROM [Countries]")
        Dim dt As DataTable = AccessDb.GetDataTable(strSQL.ToString)
        Return dt.Rows.Count
    End Function

End Class
End Namespace
