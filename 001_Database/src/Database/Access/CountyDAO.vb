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
''' Data access for the [Counties] table via AccessDb. Statements are built as SQL text and rows are
''' mapped onto Common.Business.County objects, Schema.CountyTable rows, or the Company objects that
''' reference a county.
''' </summary>
Public Class CountyDAO

    Public Sub New()
        Me.InitializeClass()
    End Sub
    Private Sub InitializeClass()
    End Sub

    ''' <summary>
    ''' The query text for CountyID 12 is SELECT * FROM [Counties] WHERE  [CountyID]=12. Tax is read
    ''' through NullToZero, just as the numeric ID is, while Number is read as text.
    ''' </summary>
    Public Function [GetByPrimaryKey](ByVal CountyID As Integer) As Common.Business.County
        Dim strSQL As New StringBuilder
        strSQL.Append("SELECT * FROM [Counties] WHERE ")
        strSQL.Append(" [CountyID]=" & CountyID.ToString & "")

        Dim dt As DataTable = AccessDb.GetDataTable(strSQL.ToString)
        Dim dr As DataRow = Nothing

        ' Returning Nothing before touching dt.Rows(0) avoids an index error when the ID does not
        ' exist.
        If dt.Rows.Count = 0 Then Return Nothing
        dr = dt.Rows(0)
        Dim objReturn As New Common.Business.County
        objReturn.CountyID = dbUtility.NullToZero(dr("CountyID"))
        objReturn.IsActive = dbUtility.NullToBool(dr("IsActive"))
        objReturn.Name = dbUtility.NullToString(dr("Name"))
        objReturn.Number = dbUtility.NullToString(dr("Number"))
        objReturn.Tax = dbUtility.NullToZero(dr("Tax"))

        Return objReturn
    End Function

    ''' <summary>
    ''' The caller's condition follows WHERE unchanged, so it must be a complete Access SQL
    ''' expression such as [Name]="Kent". A non-matching condition gives an empty list.
    ''' </summary>
    Public Function [GetCountiesWhere](ByVal WhereSQL As String) As List(Of Common.Business.County)
        Dim strSQL As New StringBuilder
        strSQL.Append("SELECT * FROM [Counties] WHERE ")
        strSQL.Append(WhereSQL)

        Dim dt As DataTable = AccessDb.GetDataTable(strSQL.ToString)
        Dim dr As DataRow = Nothing

        Dim objReturn As New List(Of Common.Business.County)

        Dim i As Integer
        For i = 0 To dt.Rows.Count - 1
            dr = dt.Rows(i)
            ' Each row gets its own County instance. The five property assignments repeat in
            ' GetByPrimaryKey, GetCountyTableWhere and GetAllCounties, so a schema change must be
            ' mirrored in each of them.
            Dim biz As New Common.Business.County
            biz.CountyID = dbUtility.NullToZero(dr("CountyID"))
            biz.IsActive = dbUtility.NullToBool(dr("IsActive"))
            biz.Name = dbUtility.NullToString(dr("Name"))
            biz.Number = dbUtility.NullToString(dr("Number"))
            biz.Tax = dbUtility.NullToZero(dr("Tax"))
            objReturn.Add(biz)
        Next

        Return objReturn
    End Function

    ''' <summary>
    ''' Takes a filter just as GetCountiesWhere does, but fills a typed Schema.CountyTable instead
    ''' of a list.
    ''' </summary>
    Public Function [GetCountyTableWhere](ByVal WhereSQL As String) As Schema.CountyTable
        Dim strSQL As New StringBuilder
        strSQL.Append("SELECT * FROM [Counties] WHERE ")
        strSQL.Append(WhereSQL)

        Dim dt As DataTable = AccessDb.GetDataTable(strSQL.ToString)
        Dim dr As DataRow = Nothing
        Dim objReturn As New Schema.CountyTable
        Dim objRow As Schema.CountyRow = Nothing

        Dim i As Integer
        For i = 0 To dt.Rows.Count - 1
            dr = dt.Rows(i)
            ' The row from NewCountyRow is detached until AddCountyRow adds it at the end of the
            ' loop body, so skipping that call would lose the row.
            objRow = objReturn.NewCountyRow

            objRow.CountyID = dbUtility.NullToZero(dr("CountyID"))
            objRow.IsActive = dbUtility.NullToBool(dr("IsActive"))
            objRow.Name = dbUtility.NullToString(dr("Name"))
            objRow.Number = dbUtility.NullToString(dr("Number"))
            objRow.Tax = dbUtility.NullToZero(dr("Tax"))

            objReturn.AddCountyRow(objRow)
        Next

        Return objReturn
    End Function

    ''' <summary>
    ''' Has no WHERE clause, so all counties come back, including inactive ones.
    ''' </summary>
    Public Function [GetAllCounties]() As List(Of Common.Business.County)
        Dim strSQL As New StringBuilder
        strSQL.Append("SELECT * FROM [Counties]")

        Dim dt As DataTable = AccessDb.GetDataTable(strSQL.ToString)
        Dim dr As DataRow = Nothing

        Dim objReturn As New List(Of Common.Business.County)

        Dim i As Integer
        For i = 0 To dt.Rows.Count - 1
            dr = dt.Rows(i)
            Dim biz As New Common.Business.County
            biz.CountyID = dbUtility.NullToZero(dr("CountyID"))
            biz.IsActive = dbUtility.NullToBool(dr("IsActive"))
            biz.Name = dbUtility.NullToString(dr("Name"))
            biz.Number = dbUtility.NullToString(dr("Number"))
            biz.Tax = dbUtility.NullToZero(dr("Tax"))
            objReturn.Add(biz)
        Next

        Return objReturn
    End Function

    ''' <summary>
    ''' CountyID is omitted from the column list, so the database assigns it. The method returns the
    ''' Integer produced by AccessDb.Insert with its second argument True.
    ''' </summary>
    Public Function [Insert](ByVal biz As Common.Business.County) As Integer
        Dim strSQL As New StringBuilder
        strSQL.Append("INSERT INTO [Counties] ( ")
        strSQL.Append("[IsActive], ")
        strSQL.Append("[Name], ")
        strSQL.Append("[Number], ")
        strSQL.Append("[Tax] ")
        strSQL.Append(") VALUES ( ")
        ' IsActive is inserted bare as True or False, which Access SQL accepts as a Boolean
        ' literal.
        strSQL.Append("" & biz.IsActive.ToString & "")
        strSQL.Append(", ")
        ' Each double quote inside Name and Number is doubled, so a Number of 4"A becomes "4""A"
        ' in the statement.
        strSQL.Append("""" & biz.Name.ToString.Replace("""", """""") & """")
        strSQL.Append(", ")
        strSQL.Append("""" & biz.Number.ToString.Replace("""", """""") & """")
        strSQL.Append(", ")
        ' Unlike the other fields, Tax is wrapped in single quotes, so a Tax of 5 is written as
        ' '5'.
        strSQL.Append("'" & biz.Tax.ToString & "'")
        strSQL.Append(")")

        Return AccessDb.Insert(strSQL.ToString, True)
    End Function

    ''' <summary>
    ''' Rewrites IsActive, Name, Number and Tax for one county, using the same literal forms as
    ''' Insert; CountyID itself is not changed.
    ''' </summary>
    Public Sub [Update](ByVal biz As Common.Business.County)
        Dim strSQL As New StringBuilder

        strSQL.Append("UPDATE [Counties] ")
        strSQL.Append(" SET ")
        strSQL.Append(" [IsActive]=" & biz.IsActive.ToString & ", ")
        strSQL.Append(" [Name]=""" & biz.Name.ToString.Replace("""", """""") & """, ")
        strSQL.Append(" [Number]=""" & biz.Number.ToString.Replace("""", """""") & """, ")
        strSQL.Append(" [Tax]='" & biz.Tax.ToString & "' ")
        ' The WHERE clause uses biz.CountyID, so the object must hold the key of an existing row,
        ' or the statement matches nothing.
        strSQL.Append(" WHERE [CountyID]=" & biz.CountyID.ToString)

        AccessDb.Update(strSQL.ToString)
    End Sub

    ''' <summary>
    ''' The DELETE is executed through AccessDb.GetDataTable and the returned table is discarded.
    ''' The catch block rethrows the original exception without changing it.
    ''' </summary>
    Public Sub [Delete](ByVal CountyID As Integer)
        Try
            Dim strSQL As New StringBuilder

            strSQL.Append("DELETE * FROM [Counties] WHERE ")
            strSQL.Append(" [CountyID]=" & CountyID.ToString & "")
            AccessDb.GetDataTable(strSQL.ToString)

        Catch ex As Exception
            Throw

        End Try
    End Sub

    ''' <summary>
    ''' Every row matching WhereSQL is deleted, with the condition placed after WHERE exactly as
    ''' passed. A broad condition can remove many counties at once.
    ''' </summary>
    Public Sub [DeleteWhere](ByVal WhereSQL As String)
        Dim strSQL As New StringBuilder
        strSQL.Append("DELETE * FROM [Counties] WHERE ")
        strSQL.Append(WhereSQL)

        AccessDb.GetDataTable(strSQL.ToString)
    End Sub

    ''' <summary>
    ''' Returns the companies whose [CountyID] equals biz.CountyID; no other property of biz is
    ''' used.
    ''' </summary>
    Public Function [GetCompanies] _
        (ByVal biz As Common.Business.County) As List(Of Common.Business.Company)

        Dim strSQL As New StringBuilder
        strSQL.Append("SELECT * FROM [Companies] ")
        strSQL.Append(" WHERE ")
        strSQL.Append(" [Companies].[CountyID]=" & biz.CountyID.ToString & "")
        Dim dt As DataTable = AccessDb.GetDataTable(strSQL.ToString)

        Dim objReturn As New List(Of Common.Business.Company)

        Dim i As Integer
        For i = 0 To dt.Rows.Count - 1
            Dim dr As DataRow = dt.Rows(i)

            ' Integer columns are read through NullToZero, text through NullToString, flags
            ' through NullToBool and the four date columns through NullToDate.
            Dim intDistrictID As Integer = dbUtility.NullToZero(dr("DistrictID"))
            Dim strEmail As String = dbUtility.NullToString(dr("Email"))
            Dim boolEmployeesSetup As Boolean = dbUtility.NullToBool(dr("EmployeesSetup"))
            Dim strFaxNumber As String = dbUtility.NullToString(dr("FaxNumber"))
            Dim intFirstDayOfWeekDayID As Integer = dbUtility.NullToZero(dr("FirstDayOfWeekDayID"))
            Dim dateFirstValidPostingDate As Date = dbUtility.NullToDate(dr("FirstValidPostingDate"))
            Dim dateLastBackedUpDateTime As Date = dbUtility.NullToDate(dr("LastBackedUpDateTime"))
            Dim strLegalName As String = dbUtility.NullToString(dr("LegalName"))
            Dim strLogo As String = dbUtility.NullToString(dr("Logo"))
            Dim strName As String = dbUtility.NullToString(dr("Name"))
            Dim strNumber As String = dbUtility.NullToString(dr("Number"))
            Dim strPhoneNumber As String = dbUtility.NullToString(dr("PhoneNumber"))
            Dim boolPositionsSetup As Boolean = dbUtility.NullToBool(dr("PositionsSetup"))
            Dim boolPrintZeroLines As Boolean = dbUtility.NullToBool(dr("PrintZeroLines"))
            Dim intRestoredByUserID As Integer = dbUtility.NullToZero(dr("RestoredByUserID"))
            Dim dateRestoredDateTime As Date = dbUtility.NullToDate(dr("RestoredDateTime"))
            Dim strSharedDirectory As String = dbUtility.NullToString(dr("SharedDirectory"))
            Dim dateStartDateTime As Date = dbUtility.NullToDate(dr("StartDateTime"))
            Dim strTaxNumber As String = dbUtility.NullToString(dr("TaxNumber"))
            Dim strTemplateDirectory As String = dbUtility.NullToString(dr("TemplateDirectory"))
            Dim boolUseChangeLog As Boolean = dbUtility.NullToBool(dr("UseChangeLog"))
            Dim strWebsite As String = dbUtility.NullToString(dr("Website"))
            Dim strZipCode As String = dbUtility.NullToString(dr("ZipCode"))


            ' These eleven values, including CompanyID, are read after the first twenty-three.
            ' Their order here does not matter, but their position in the constructor call below
            ' does.
            Dim intCompanyID As Integer = dbUtility.NullToZero(dr("CompanyID"))
            Dim boolAccountsSetup As Boolean = dbUtility.NullToBool(dr("AccountsSetup"))
            Dim strAddress1 As String = dbUtility.NullToString(dr("Address1"))
            Dim strAddress2 As String = dbUtility.NullToString(dr("Address2"))
            Dim boolAllowReminders As Boolean = dbUtility.NullToBool(dr("AllowReminders"))
            Dim intCityID As Integer = dbUtility.NullToZero(dr("CityID"))
            Dim boolCompanySetup As Boolean = dbUtility.NullToBool(dr("CompanySetup"))
            Dim intCountyID As Integer = dbUtility.NullToZero(dr("CountyID"))
            Dim boolCustomersSetup As Boolean = dbUtility.NullToBool(dr("CustomersSetup"))
            Dim dateDateStamp As Date = dbUtility.NullToDate(dr("DateStamp"))
            Dim boolDepartmentsSetup As Boolean = dbUtility.NullToBool(dr("DepartmentsSetup"))


            ' The Company constructor takes thirty-four positional arguments. CompanyID is passed
            ' twenty-fourth, after ZipCode, so reordering any argument would silently put values
            ' into the wrong properties when neighboring parameters share a type.
            objReturn.Add(New Common.Business.Company _
                (intDistrictID, strEmail, boolEmployeesSetup, strFaxNumber, _
                intFirstDayOfWeekDayID, dateFirstValidPostingDate, _
                dateLastBackedUpDateTime, strLegalName, strLogo, strName, strNumber, _
                strPhoneNumber, boolPositionsSetup, boolPrintZeroLines, _
                intRestoredByUserID, dateRestoredDateTime, strSharedDirectory, _
                dateStartDateTime, strTaxNumber, strTemplateDirectory, _
                boolUseChangeLog, strWebsite, strZipCode, _
                intCompanyID, boolAccountsSetup, strAddress1, strAddress2, _
                boolAllowReminders, intCityID, boolCompanySetup, intCountyID, _
                boolCustomersSetup, dateDateStamp, boolDepartmentsSetup))

        Next

        Return objReturn
    End Function

    ''' <summary>
    ''' Counts counties by fetching every row and returning dt.Rows.Count, so the whole table is
    ''' loaded just to get the number.
    ''' </summary>
    Public Function Count() As Integer
        Dim strSQL As New StringBuilder
        strSQL.Append("SELECT * FROM [Counties]")
        Dim dt As DataTable = AccessDb.GetDataTable(strSQL.ToString)
        Return dt.Rows.Count
    End Function

End Class
End Namespace
