Option Strict Off

' Project: Framework
' Date: 12/2006
Namespace Database.Access
''' <summary>
''' Reads and writes applicant records in the [Applicants] table by building SQL text, passing it to
''' AccessDb, and copying each returned DataRow column into a Common.Business.Applicant object or a
''' Schema.ApplicantRow. The class holds no fields, so each call stands alone and no call order is
''' needed. Reads go through AccessDb.GetDataTable and convert each column with the dbUtility helper
''' that matches the property's kind. Insert and Update go the other way: they turn each property
''' into a literal inside the statement, passing text values through EscapeText first.
''' GetApplications follows an applicant's ApplicantID into the [Applications] table, and Count
''' reports how many applicant rows exist.
''' </summary>
Public Class ApplicantDAO

#Region "Class Member Declarations"

#End Region

    ' *********************************************************************
    '	ApplicantDAO
    '
    ' Created: 12/2006
    ' *********************************************************************
    Public Sub New()

        ' InitializeClass has an empty body, so construction prepares no state; every method
        ' builds its own statement from scratch on each call.
        InitializeClass()

    End Sub


    ' *********************************************************************
    ' Private member initialization
    '
    ' Created: 12/2006
    ' *********************************************************************
    Private Sub InitializeClass()
    End Sub


    ' *********************************************************************
    ' EscapeText
    ' Doubles the quote characters of a text value placed between quotes
    ' *********************************************************************
    Private Function EscapeText(ByVal value As String) As String
        ' Nothing is handed straight back, so the Replace call below is never made on a null
        ' reference.
        If value Is Nothing Then
            Return value
        End If
        ' Text literals in Insert and Update are wrapped in double quotes, so each embedded quote
        ' is doubled to keep it from ending the literal early, e.g. 12 "B" Street becomes 12 ""B""
        ' Street.
        Return value.Replace("""", """""")
    End Function


    ' *********************************************************************
    ' GetByPrimaryKey
    '
    ' Created: 12/2006
    ' *********************************************************************
    Public Function GetByPrimaryKey( _
            ByVal ApplicantID As Int32 _
        ) As Common.Business.Applicant
        ' Looks up a single applicant by key and returns Nothing when no row matches; if several
        ' rows share the key, only the first is mapped.
        Dim sSQL As System.Text.StringBuilder = New System.Text.StringBuilder
        Dim dt As System.Data.DataTable
        Dim dr As DataRow

        sSQL.Append("SELECT * FROM [Applicants] WHERE ")
        ' The key is an Int32, so its text is digits with an optional minus sign, e.g. 42 gives
        ' SELECT * FROM [Applicants] WHERE  [ApplicantID]=42.
        sSQL.Append(" [ApplicantID]=" & ApplicantID.ToString)

        dt = AccessDb.GetDataTable(sSQL.ToString)
        dr = Nothing

        ' An empty result returns Nothing rather than an empty object, so callers must check for
        ' Nothing before using the result.
        If dt.Rows.Count = 0 Then
            Return Nothing
        End If
        dr = dt.Rows(0)

        ' Create a business object
        Dim biz As New Common.Business.Applicant()
        ' This column-to-property mapping is repeated in GetApplicantsWhere,
        ' GetApplicantTableWhere and GetAllApplicants, so adding or renaming a column means
        ' editing all four blocks plus Insert and Update. Every name used here must exist in the
        ' result set, or the DataRow indexer throws.
        biz.ApplicantID = dbUtility.NullToZero(dr("ApplicantID"))
        biz.Address1 = dbUtility.NullToString(dr("Address1"))
        biz.Address2 = dbUtility.NullToString(dr("Address2"))
        biz.Address3 = dbUtility.NullToString(dr("Address3"))
        biz.ApplicationDate = dbUtility.NullToDate(dr("ApplicationDate"))
        biz.BirthDate = dbUtility.NullToDate(dr("BirthDate"))
        biz.CellPhone = dbUtility.NullToString(dr("CellPhone"))
        biz.City = dbUtility.NullToString(dr("City"))
        biz.CodeID = dbUtility.NullToZero(dr("CodeID"))
        biz.Comments = dbUtility.NullToString(dr("Comments"))
        biz.DateHired = dbUtility.NullToDate(dr("DateHired"))
        biz.DateStamp = dbUtility.NullToDate(dr("DateStamp"))
        biz.Degrees = dbUtility.NullToString(dr("Degrees"))
        biz.DistrictID = dbUtility.NullToZero(dr("DistrictID"))
        biz.Email = dbUtility.NullToString(dr("Email"))
        biz.Exemptions = dbUtility.NullToZero(dr("Exemptions"))
        biz.FaxPhone = dbUtility.NullToString(dr("FaxPhone"))
        biz.FirstName = dbUtility.NullToString(dr("FirstName"))
        biz.GenderTypeID = dbUtility.NullToZero(dr("GenderTypeID"))
        biz.HomePhone = dbUtility.NullToString(dr("HomePhone"))
        biz.IsMobile = dbUtility.NullToBool(dr("IsMobile"))
        biz.Languages = dbUtility.NullToString(dr("Languages"))
        biz.LastName = dbUtility.NullToString(dr("LastName"))
        biz.MiddleName = dbUtility.NullToString(dr("MiddleName"))
        biz.Name = dbUtility.NullToString(dr("Name"))
        biz.OfficePhone = dbUtility.NullToString(dr("OfficePhone"))
        biz.ReferenceID = dbUtility.NullToZero(dr("ReferenceID"))
        biz.TaxNumber = dbUtility.NullToString(dr("TaxNumber"))
        biz.VeteranTypeID = dbUtility.NullToZero(dr("VeteranTypeID"))
        biz.Wages = dbUtility.NullToZero(dr("Wages"))
        biz.Zip = dbUtility.NullToString(dr("Zip"))

        Return biz
    End Function


    ' *********************************************************************
    ' GetApplicantsWhere
    '
    ' Created: 12/2006
    ' *********************************************************************
    Public Function GetApplicantsWhere( _
            ByVal WhereSQL As String _
        ) As Generic.List(Of Common.Business.Applicant)
        ' Returns every applicant matching a condition the caller supplies, in the order AccessDb
        ' returns the rows; when nothing matches, the result is an empty list.
        Dim sSQL As System.Text.StringBuilder = New System.Text.StringBuilder
        Dim dt As DataTable
        Dim dr As DataRow

        Dim index As Int32

        sSQL.Append("SELECT * FROM [Applicants] WHERE ")
        ' WhereSQL is appended verbatim after the WHERE keyword, so callers pass only the
        ' condition, e.g. [DistrictID]=3. Because the keyword is always emitted, the condition
        ' must not be empty.
        sSQL.Append(WhereSQL)

        dt = AccessDb.GetDataTable(sSQL.ToString)
        dr = Nothing

        Dim biz As Common.Business.Applicant
        Dim bizList As New Generic.List(Of Common.Business.Applicant)

        ' With zero rows the range is 0 To -1, so the body never runs and the empty list created
        ' above is returned.
        For index = 0 To dt.Rows.Count - 1
            dr = dt.Rows(index)
            ' A fresh object is created on each pass, so every list entry is a separate instance.
            biz = New Common.Business.Applicant()

            biz.ApplicantID = dbUtility.NullToZero(dr("ApplicantID"))
            biz.Address1 = dbUtility.NullToString(dr("Address1"))
            biz.Address2 = dbUtility.NullToString(dr("Address2"))
            biz.Address3 = dbUtility.NullToString(dr("Address3"))
            biz.ApplicationDate = dbUtility.NullToDate(dr("ApplicationDate"))
            biz.BirthDate = dbUtility.NullToDate(dr("BirthDate"))
            biz.CellPhone = dbUtility.NullToString(dr("CellPhone"))
            biz.City = dbUtility.NullToString(dr("City"))
            biz.CodeID = dbUtility.NullToZero(dr("CodeID"))
            biz.Comments = dbUtility.NullToString(dr("Comments"))
            biz.DateHired = dbUtility.NullToDate(dr("DateHired"))
            biz.DateStamp = dbUtility.NullToDate(dr("DateStamp"))
            biz.Degrees = dbUtility.NullToString(dr("Degrees"))
            biz.DistrictID = dbUtility.NullToZero(dr("DistrictID"))
            biz.Email = dbUtility.NullToString(dr("Email"))
            biz.Exemptions = dbUtility.NullToZero(dr("Exemptions"))
            biz.FaxPhone = dbUtility.NullToString(dr("FaxPhone"))
            biz.FirstName = dbUtility.NullToString(dr("FirstName"))
            biz.GenderTypeID = dbUtility.NullToZero(dr("GenderTypeID"))
            biz.HomePhone = dbUtility.NullToString(dr("HomePhone"))
            biz.IsMobile = dbUtility.NullToBool(dr("IsMobile"))
            biz.Languages = dbUtility.NullToString(dr("Languages"))
            biz.LastName = dbUtility.NullToString(dr("LastName"))
            biz.MiddleName = dbUtility.NullToString(dr("MiddleName"))
            biz.Name = dbUtility.NullToString(dr("Name"))
            biz.OfficePhone = dbUtility.NullToString(dr("OfficePhone"))
            biz.ReferenceID = dbUtility.NullToZero(dr("ReferenceID"))
            biz.TaxNumber = dbUtility.NullToString(dr("TaxNumber"))
            biz.VeteranTypeID = dbUtility.NullToZero(dr("VeteranTypeID"))
            biz.Wages = dbUtility.NullToZero(dr("Wages"))
            biz.Zip = dbUtility.NullToString(dr("Zip"))

            bizList.Add(biz)
        Next

        Return bizList
    End Function


    ' *********************************************************************
    ' GetApplicantTableWhere
    '
    ' Created: 12/2006
    ' *********************************************************************
    Public Function GetApplicantTableWhere( _
            ByVal WhereSQL As String _
        ) As Schema.ApplicantTable
        ' Runs the same query as GetApplicantsWhere but fills a typed Schema.ApplicantTable
        ' instead of a list, with the same WhereSQL rules.
        Dim sSQL As New System.Text.StringBuilder
        Dim dt As DataTable
        Dim dr As DataRow

        Dim index As Int32

        sSQL.Append("SELECT * FROM [Applicants] WHERE ")
        sSQL.Append(WhereSQL)

        dt = AccessDb.GetDataTable(sSQL.ToString)
        dr = Nothing

        Dim bizTable As New Schema.ApplicantTable()
        Dim bizRow As Schema.ApplicantRow = Nothing

        For index = 0 To dt.Rows.Count - 1
            dr = dt.Rows(index)
            ' NewApplicantRow gives a row that carries the table's columns but is not yet part of
            ' the table; it joins only at AddApplicantRow below.
            bizRow = bizTable.NewApplicantRow()

            bizRow.ApplicantID = dbUtility.NullToZero(dr("ApplicantID"))
            bizRow.Address1 = dbUtility.NullToString(dr("Address1"))
            bizRow.Address2 = dbUtility.NullToString(dr("Address2"))
            bizRow.Address3 = dbUtility.NullToString(dr("Address3"))
            bizRow.ApplicationDate = dbUtility.NullToDate(dr("ApplicationDate"))
            bizRow.BirthDate = dbUtility.NullToDate(dr("BirthDate"))
            bizRow.CellPhone = dbUtility.NullToString(dr("CellPhone"))
            bizRow.City = dbUtility.NullToString(dr("City"))
            bizRow.CodeID = dbUtility.NullToZero(dr("CodeID"))
            bizRow.Comments = dbUtility.NullToString(dr("Comments"))
            bizRow.DateHired = dbUtility.NullToDate(dr("DateHired"))
            bizRow.DateStamp = dbUtility.NullToDate(dr("DateStamp"))
            bizRow.Degrees = dbUtility.NullToString(dr("Degrees"))
            bizRow.DistrictID = dbUtility.NullToZero(dr("DistrictID"))
            bizRow.Email = dbUtility.NullToString(dr("Email"))
            bizRow.Exemptions = dbUtility.NullToZero(dr("Exemptions"))
            bizRow.FaxPhone = dbUtility.NullToString(dr("FaxPhone"))
            bizRow.FirstName = dbUtility.NullToString(dr("FirstName"))
            bizRow.GenderTypeID = dbUtility.NullToZero(dr("GenderTypeID"))
            bizRow.HomePhone = dbUtility.NullToString(dr("HomePhone"))
            bizRow.IsMobile = dbUtility.NullToBool(dr("IsMobile"))
            bizRow.Languages = dbUtility.NullToString(dr("Languages"))
            bizRow.LastName = dbUtility.NullToString(dr("LastName"))
            bizRow.MiddleName = dbUtility.NullToString(dr("MiddleName"))
            bizRow.Name = dbUtility.NullToString(dr("Name"))
            bizRow.OfficePhone = dbUtility.NullToString(dr("OfficePhone"))
            bizRow.ReferenceID = dbUtility.NullToZero(dr("ReferenceID"))
            bizRow.TaxNumber = dbUtility.NullToString(dr("TaxNumber"))
            bizRow.VeteranTypeID = dbUtility.NullToZero(dr("VeteranTypeID"))
            bizRow.Wages = dbUtility.NullToZero(dr("Wages"))
            bizRow.Zip = dbUtility.NullToString(dr("Zip"))

            ' The row is added only after all its fields are set; with no matches, the table is
            ' returned with no rows.
            bizTable.AddApplicantRow(bizRow)
        Next

        Return bizTable
    End Function


    ' *********************************************************************
    ' GetAllApplicants
    '
    ' Created: 12/2006
    ' *********************************************************************
    Public Function GetAllApplicants() As Generic.List(Of Common.Business.Applicant)
        ' Works the same way as GetApplicantsWhere but has no condition, so it maps every row in
        ' the table.
        Dim sSQL As New System.Text.StringBuilder
        Dim dt As DataTable
        Dim dr As DataRow

        Dim index As Int32

        ' There is no WHERE clause here, so every applicant row is fetched and mapped.
        sSQL.Append("SELECT * FROM [Applicants]")

        dt = AccessDb.GetDataTable(sSQL.ToString)
        dr = Nothing

        Dim biz As Common.Business.Applicant
        Dim bizList As New Generic.List(Of Common.Business.Applicant)

        For index = 0 To dt.Rows.Count - 1
            dr = dt.Rows(index)
            biz = New Common.Business.Applicant()

            biz.ApplicantID = dbUtility.NullToZero(dr("ApplicantID"))
            biz.Address1 = dbUtility.NullToString(dr("Address1"))
            biz.Address2 = dbUtility.NullToString(dr("Address2"))
            biz.Address3 = dbUtility.NullToString(dr("Address3"))
            biz.ApplicationDate = dbUtility.NullToDate(dr("ApplicationDate"))
            biz.BirthDate = dbUtility.NullToDate(dr("BirthDate"))
            biz.CellPhone = dbUtility.NullToString(dr("CellPhone"))
            biz.City = dbUtility.NullToString(dr("City"))
            biz.CodeID = dbUtility.NullToZero(dr("CodeID"))
            biz.Comments = dbUtility.NullToString(dr("Comments"))
            biz.DateHired = dbUtility.NullToDate(dr("DateHired"))
            biz.DateStamp = dbUtility.NullToDate(dr("DateStamp"))
            biz.Degrees = dbUtility.NullToString(dr("Degrees"))
            biz.DistrictID = dbUtility.NullToZero(dr("DistrictID"))
            biz.Email = dbUtility.NullToString(dr("Email"))
            biz.Exemptions = dbUtility.NullToZero(dr("Exemptions"))
            biz.FaxPhone = dbUtility.NullToString(dr("FaxPhone"))
            biz.FirstName = dbUtility.NullToString(dr("FirstName"))
            biz.GenderTypeID = dbUtility.NullToZero(dr("GenderTypeID"))
            biz.HomePhone = dbUtility.NullToString(dr("HomePhone"))
            biz.IsMobile = dbUtility.NullToBool(dr("IsMobile"))
            biz.Languages = dbUtility.NullToString(dr("Languages"))
            biz.LastName = dbUtility.NullToString(dr("LastName"))
            biz.MiddleName = dbUtility.NullToString(dr("MiddleName"))
            biz.Name = dbUtility.NullToString(dr("Name"))
            biz.OfficePhone = dbUtility.NullToString(dr("OfficePhone"))
            biz.ReferenceID = dbUtility.NullToZero(dr("ReferenceID"))
            biz.TaxNumber = dbUtility.NullToString(dr("TaxNumber"))
            biz.VeteranTypeID = dbUtility.NullToZero(dr("VeteranTypeID"))
            biz.Wages = dbUtility.NullToZero(dr("Wages"))
            biz.Zip = dbUtility.NullToString(dr("Zip"))

            bizList.Add(biz)
        Next

        Return bizList
    End Function


    ' *********************************************************************
    ' Insert
    '
    ' Created: 12/2006
    ' *********************************************************************
    Public Function Insert(ByVal biz As Common.Business.Applicant) As Int32
        ' Builds one INSERT that sets every column except ApplicantID and returns, as an Int32,
        ' whatever AccessDb.Insert produces for it.
        Dim sSQL As New System.Text.StringBuilder
        ' Values are matched to columns by position, so this column list and the VALUES list below
        ' must stay in exactly the same order; there are 30 entries in each.
        sSQL.Append("INSERT INTO [Applicants] ( ")
        sSQL.Append("[Address1], ")
        sSQL.Append("[Address2], ")
        sSQL.Append("[Address3], ")
        sSQL.Append("[ApplicationDate], ")
        sSQL.Append("[BirthDate], ")
        sSQL.Append("[CellPhone], ")
        sSQL.Append("[City], ")
        sSQL.Append("[CodeID], ")
        sSQL.Append("[Comments], ")
        sSQL.Append("[DateHired], ")
        sSQL.Append("[DateStamp], ")
        sSQL.Append("[Degrees], ")
        sSQL.Append("[DistrictID], ")
        sSQL.Append("[Email], ")
        sSQL.Append("[Exemptions], ")
        sSQL.Append("[FaxPhone], ")
        sSQL.Append("[FirstName], ")
        sSQL.Append("[GenderTypeID], ")
        sSQL.Append("[HomePhone], ")
        sSQL.Append("[IsMobile], ")
        sSQL.Append("[Languages], ")
        sSQL.Append("[LastName], ")
        sSQL.Append("[MiddleName], ")
        sSQL.Append("[Name], ")
        sSQL.Append("[OfficePhone], ")
        sSQL.Append("[ReferenceID], ")
        sSQL.Append("[TaxNumber], ")
        sSQL.Append("[VeteranTypeID], ")
        sSQL.Append("[Wages], ")
        sSQL.Append("[Zip] ")
        sSQL.Append(") VALUES ( ")
        ' Text properties go inside double quotes after EscapeText. Calling ToString on a String
        ' returns that same string, so a property that is Nothing fails here before EscapeText is
        ' reached.
        sSQL.Append("""" & EscapeText(biz.Address1.ToString) & """")
        sSQL.Append(", ")
        sSQL.Append("""" & EscapeText(biz.Address2.ToString) & """")
        sSQL.Append(", ")
        sSQL.Append("""" & EscapeText(biz.Address3.ToString) & """")
        sSQL.Append(", ")
        ' Dates are written with the invariant culture in a fixed year-month-day, 24-hour pattern
        ' inside single quotes, so the text does not change with the thread's regional settings.
        sSQL.Append("'" & biz.ApplicationDate.ToString("yyyy-MM-dd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "'")
        sSQL.Append(", ")
        sSQL.Append("'" & biz.BirthDate.ToString("yyyy-MM-dd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "'")
        sSQL.Append(", ")
        sSQL.Append("""" & EscapeText(biz.CellPhone.ToString) & """")
        sSQL.Append(", ")
        sSQL.Append("""" & EscapeText(biz.City.ToString) & """")
        sSQL.Append(", ")
        ' Numeric IDs are written as single-quoted text, e.g. a CodeID of 7 becomes '7'.
        sSQL.Append("'" & biz.CodeID.ToString & "'")
        sSQL.Append(", ")
        sSQL.Append("""" & EscapeText(biz.Comments.ToString) & """")
        sSQL.Append(", ")
        sSQL.Append("'" & biz.DateHired.ToString("yyyy-MM-dd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "'")
        sSQL.Append(", ")
        sSQL.Append("'" & biz.DateStamp.ToString("yyyy-MM-dd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "'")
        sSQL.Append(", ")
        sSQL.Append("""" & EscapeText(biz.Degrees.ToString) & """")
        sSQL.Append(", ")
        sSQL.Append("'" & biz.DistrictID.ToString & "'")
        sSQL.Append(", ")
        sSQL.Append("""" & EscapeText(biz.Email.ToString) & """")
        sSQL.Append(", ")
        sSQL.Append("'" & biz.Exemptions.ToString & "'")
        sSQL.Append(", ")
        sSQL.Append("""" & EscapeText(biz.FaxPhone.ToString) & """")
        sSQL.Append(", ")
        sSQL.Append("""" & EscapeText(biz.FirstName.ToString) & """")
        sSQL.Append(", ")
        sSQL.Append("'" & biz.GenderTypeID.ToString & "'")
        sSQL.Append(", ")
        sSQL.Append("""" & EscapeText(biz.HomePhone.ToString) & """")
        sSQL.Append(", ")
        ' The Boolean is written without quotes, so Boolean.ToString puts the bare word True or
        ' False into the statement.
        sSQL.Append("" & biz.IsMobile.ToString & "")
        sSQL.Append(", ")
        sSQL.Append("""" & EscapeText(biz.Languages.ToString) & """")
        sSQL.Append(", ")
        sSQL.Append("""" & EscapeText(biz.LastName.ToString) & """")
        sSQL.Append(", ")
        sSQL.Append("""" & EscapeText(biz.MiddleName.ToString) & """")
        sSQL.Append(", ")
        sSQL.Append("""" & EscapeText(biz.Name.ToString) & """")
        sSQL.Append(", ")
        sSQL.Append("""" & EscapeText(biz.OfficePhone.ToString) & """")
        sSQL.Append(", ")
        sSQL.Append("'" & biz.ReferenceID.ToString & "'")
        sSQL.Append(", ")
        sSQL.Append("""" & EscapeText(biz.TaxNumber.ToString) & """")
        sSQL.Append(", ")
        sSQL.Append("'" & biz.VeteranTypeID.ToString & "'")
        sSQL.Append(", ")
        sSQL.Append("'" & biz.Wages.ToString & "'")
        sSQL.Append(", ")
        sSQL.Append("""" & EscapeText(biz.Zip.ToString) & """")
        ' This closing parenthesis ends the VALUES list; the last value has no trailing comma, so
        ' any new column appended after Zip needs a comma added before it.
        sSQL.Append(")")

        ' The statement and the flag True are handed to AccessDb.Insert, and its result is
        ' returned unchanged to the caller.
        Return AccessDb.Insert(sSQL.ToString, True)
    End Function


    ' *********************************************************************
    ' Update
    '
    ' Created: 12/2006
    ' *********************************************************************
    Public Sub Update(ByVal biz As Common.Business.Applicant)
        ' Overwrites every column except ApplicantID with the object's current values, so any
        ' property the caller left unset is written as whatever value the object holds.
        Dim sSQL As New System.Text.StringBuilder
        sSQL.Append("UPDATE [Applicants] ")
        sSQL.Append(" SET ")
        ' Each text column uses the same double-quote wrapping and EscapeText doubling as Insert;
        ' dates and numbers follow Insert's formats too.
        sSQL.Append(" [Address1]=""" & EscapeText(biz.Address1.ToString) & """, ")
        sSQL.Append(" [Address2]=""" & EscapeText(biz.Address2.ToString) & """, ")
        sSQL.Append(" [Address3]=""" & EscapeText(biz.Address3.ToString) & """, ")
        sSQL.Append(" [ApplicationDate]='" & biz.ApplicationDate.ToString("yyyy-MM-dd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "', ")
        sSQL.Append(" [BirthDate]='" & biz.BirthDate.ToString("yyyy-MM-dd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "', ")
        sSQL.Append(" [CellPhone]=""" & EscapeText(biz.CellPhone.ToString) & """, ")
        sSQL.Append(" [City]=""" & EscapeText(biz.City.ToString) & """, ")
        sSQL.Append(" [CodeID]='" & biz.CodeID.ToString & "', ")
        sSQL.Append(" [Comments]=""" & EscapeText(biz.Comments.ToString) & """, ")
        sSQL.Append(" [DateHired]='" & biz.DateHired.ToString("yyyy-MM-dd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "', ")
        sSQL.Append(" [DateStamp]='" & biz.DateStamp.ToString("yyyy-MM-dd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "', ")
        sSQL.Append(" [Degrees]=""" & EscapeText(biz.Degrees.ToString) & """, ")
        sSQL.Append(" [DistrictID]='" & biz.DistrictID.ToString & "', ")
        sSQL.Append(" [Email]=""" & EscapeText(biz.Email.ToString) & """, ")
        sSQL.Append(" [Exemptions]='" & biz.Exemptions.ToString & "', ")
        sSQL.Append(" [FaxPhone]=""" & EscapeText(biz.FaxPhone.ToString) & """, ")
        sSQL.Append(" [FirstName]=""" & EscapeText(biz.FirstName.ToString) & """, ")
        sSQL.Append(" [GenderTypeID]='" & biz.GenderTypeID.ToString & "', ")
        sSQL.Append(" [HomePhone]=""" & EscapeText(biz.HomePhone.ToString) & """, ")
        ' IsMobile is again written bare as True or False, without quotes.
        sSQL.Append(" [IsMobile]=" & biz.IsMobile.ToString & ", ")
        sSQL.Append(" [Languages]=""" & EscapeText(biz.Languages.ToString) & """, ")
        sSQL.Append(" [LastName]=""" & EscapeText(biz.LastName.ToString) & """, ")
        sSQL.Append(" [MiddleName]=""" & EscapeText(biz.MiddleName.ToString) & """, ")
        sSQL.Append(" [Name]=""" & EscapeText(biz.Name.ToString) & """, ")
        sSQL.Append(" [OfficePhone]=""" & EscapeText(biz.OfficePhone.ToString) & """, ")
        sSQL.Append(" [ReferenceID]='" & biz.ReferenceID.ToString & "', ")
        sSQL.Append(" [TaxNumber]=""" & EscapeText(biz.TaxNumber.ToString) & """, ")
        sSQL.Append(" [VeteranTypeID]='" & biz.VeteranTypeID.ToString & "', ")
        sSQL.Append(" [Wages]='" & biz.Wages.ToString & "', ")
        ' Zip is the last SET item and has no trailing comma; adding a column after it means
        ' adding a comma here as well.
        sSQL.Append(" [Zip]=""" & EscapeText(biz.Zip.ToString) & """ ")
        ' The object's ApplicantID picks the row to rewrite; it is an Int32, so it is inserted as
        ' plain digits.
        sSQL.Append(" WHERE [ApplicantID]=" & biz.ApplicantID.ToString)

        AccessDb.Update(sSQL.ToString)
    End Sub


    ' *********************************************************************
    ' Delete
    '
    ' Created: 12/2006
    ' *********************************************************************
    Public Sub Delete( _
            ByVal ApplicantID As Int32 _
        )
        ' The catch block rethrows with a bare Throw, which keeps the original exception and stack
        ' trace, so callers see the same failure they would without the Try.
        Try
            Dim sSQL As New System.Text.StringBuilder
            ' DELETE * FROM is the Access SQL form of a delete; with an integer key, at most the
            ' rows carrying that ApplicantID are removed.
            sSQL.Append("DELETE * FROM [Applicants] WHERE ")
            sSQL.Append(" [ApplicantID]=" & ApplicantID.ToString)

            ' The delete statement is run through GetDataTable, and any table it returns is
            ' discarded.
            AccessDb.GetDataTable(sSQL.ToString)
        Catch ex As Exception
            ' Used for debugging only
            Throw
        End Try
    End Sub


    ' *********************************************************************
    ' DeleteWhere
    ' Deletes rows from the underlying data source based on the value of the WhereSQL
    '
    ' Created: 12/2006
    ' *********************************************************************
    Public Sub DeleteWhere( _
            ByVal WhereSQL As String _
        )
        ' Removes every applicant row matching WhereSQL, which is appended verbatim after WHERE;
        ' as with GetApplicantsWhere, the condition must not be empty. The statement runs through
        ' GetDataTable and the result is discarded.
        Dim sSQL As New System.Text.StringBuilder
        sSQL.Append("DELETE * FROM [Applicants] WHERE ")
        sSQL.Append(WhereSQL)
        AccessDb.GetDataTable(sSQL.ToString)
    End Sub


    ' *********************************************************************
    ' GetApplications
    '
    ' Created: 12/2006
    ' *********************************************************************
    Public Function GetApplications( _
            ByVal biz As Common.Business.Applicant _
        ) As Generic.List(Of Common.Business.Application)
        ' Lists the [Applications] rows that belong to one applicant; only biz.ApplicantID is read
        ' from the object passed in.
        Dim sSQL As New System.Text.StringBuilder
        sSQL.Append("SELECT * FROM [Applications] ")
        sSQL.Append(" WHERE ")
        ' The column is qualified with its table name; the integer key is inserted as digits, just
        ' as in GetByPrimaryKey.
        sSQL.Append(" [Applications].[ApplicantID]=" & biz.ApplicantID.ToString)

        Dim dt As DataTable = AccessDb.GetDataTable(sSQL.ToString)

        Dim bizList As New Generic.List(Of Common.Business.Application)

        Dim index As Int32
        Dim dr As DataRow
        Dim appID As Int32
        Dim applcntrID As Int32
        Dim dateStmp As DateTime
        Dim deptID As Int32
        Dim posID As Int32
        ' Each row supplies five columns, which are converted one by one into locals before the
        ' object is built.
        For index = 0 To dt.Rows.Count - 1
            dr = dt.Rows(index)
            appID = dbUtility.NullToZero(dr("ApplicationID"))
            applcntrID = dbUtility.NullToZero(dr("ApplicantID"))
            dateStmp = dbUtility.NullToDate(dr("DateStamp"))
            deptID = dbUtility.NullToZero(dr("DepartmentID"))
            posID = dbUtility.NullToZero(dr("PositionID"))
            ' The arguments must stay in the constructor's parameter order: application ID,
            ' applicant ID, date stamp, department ID, position ID. An applicant with no
            ' applications yields an empty list.
            bizList.Add(New Common.Business.Application(appID, applcntrID, dateStmp, deptID, posID))
        Next

        Return bizList
    End Function


    ' *********************************************************************
    ' Count
    '
    ' Created: 12/2006
    ' *********************************************************************
    Public Function Count() As Int32
        ' Gets the count by fetching every applicant row and returning how many rows came back, so
        ' the count is 0 when the table is empty.
        Dim sSQL As New System.Text.StringBuilder
        Dim dt As DataTable

        sSQL.Append("SELECT * FROM [Applicants]")

        dt = AccessDb.GetDataTable(sSQL.ToString)

        Return dt.Rows.Count
    End Function

End Class
End Namespace
