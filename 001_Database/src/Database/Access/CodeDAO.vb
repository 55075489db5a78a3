Namespace Database.Access
''' <summary>
''' Reads and writes the Codes table, where each code has a CodeID and a Name. Every method builds
''' SQL text in a StringBuilder and hands it to AccessDb. The select methods turn the returned
''' DataTable rows into Common.Business.Code objects, a List of them or a typed Schema.CodeTable,
''' copying CodeID and Name through dbUtility conversions. Insert, Update, Delete and DeleteWhere
''' build write statements from a Code, a key or a condition, and the custom methods follow a code
''' to its Applicants and Employees rows by matching CodeID. The class keeps no state between calls,
''' so they can be made in any order.
''' </summary>
Public Class CodeDAO
#Region "Constructor and Init"
    Public Sub New()
        InitializeClass()
    End Sub 'New

    ''' <summary>
    ''' Has an empty body, so construction sets nothing up and every method works only from its
    ''' arguments and the database.
    ''' </summary>
    Private Sub InitializeClass()
    End Sub 'Initialize class
#End Region
#Region "Generated Select Methods"

    ''' <summary>
    ''' Returns an instance of the <see cref="Common.Business.Code"/> class.
    ''' </summary>
    Public Function GetByPrimaryKey(ByVal CodeID As Integer) As Common.Business.Code
        Dim builder As New System.Text.StringBuilder

        builder.Append("SELECT * FROM [Codes] WHERE ")
        ' For CodeID 5 the text becomes "SELECT * FROM [Codes] WHERE  [CodeID]=5". The integer is
        ' written straight into the statement as a number.
        builder.Append(" [CodeID]=" & CodeID.ToString)
        Dim ds As Data.DataTable = AccessDb.GetDataTable(builder.ToString)
        Dim dr As Data.DataRow = Nothing
        ' Only the first row is read. If no row matches the key, Rows(0) throws instead of
        ' returning Nothing, so callers must pass an existing CodeID or handle the exception.
        dr = ds.Rows(0)

        Dim temp As New Common.Business.Code
        ' Of the columns that SELECT * brings back, only CodeID and Name are copied. Any other
        ' column in Codes is ignored here and in the other select methods.
        temp.CodeID = dbUtility.NullToZero(dr("CodeID"))
        temp.Name = dbUtility.NullToString(dr("Name"))

        Return temp
    End Function

    ''' <summary>
    ''' Returns a list of <see cref="Common.Business.Code"/> generic List objects
    ''' </summary>
    Public Function GetCodesWhere(ByVal WhereSQL As String) As List(Of Common.Business.Code)
        Dim builder As New System.Text.StringBuilder

        builder.Append("SELECT * FROM [Codes] WHERE ")
        ' The condition is appended exactly as given, without the WHERE keyword. For example,
        ' "[Name]='Open'" gives "SELECT * FROM [Codes] WHERE [Name]='Open'". An empty string
        ' leaves the statement ending in WHERE, so callers must always supply a condition.
        builder.Append(WhereSQL)
        Dim ds As Data.DataTable = AccessDb.GetDataTable(builder.ToString)
        Dim dr As Data.DataRow = Nothing

        Dim ctr As Integer
        Dim list As New List(Of Common.Business.Code)

        ' When no rows match, the loop body never runs and an empty list is returned rather than
        ' Nothing.
        For ctr = 0 To ds.Rows.Count - 1
            dr = ds.Rows(ctr)
            Dim temp As New Common.Business.Code

            temp.CodeID = dbUtility.NullToZero(dr("CodeID"))
            temp.Name = dbUtility.NullToString(dr("Name"))
            list.Add(temp)
        Next

        Return list
    End Function

    ''' <summary>
    ''' Runs the same query as GetCodesWhere but returns the typed Schema.CodeTable instead of
    ''' business objects, for callers that need a table shape.
    ''' </summary>
    Public Function GetCodeTableWhere(ByVal WhereSQL As String) As Schema.CodeTable
        Dim builder As New System.Text.StringBuilder

        builder.Append("SELECT * FROM [Codes] WHERE ")
        builder.Append(WhereSQL)
        Dim ds As Data.DataTable = AccessDb.GetDataTable(builder.ToString)
        Dim dr As Data.DataRow = Nothing

        Dim ctr As Integer
        Dim temp As New Schema.CodeTable
        Dim Row As Schema.CodeRow = Nothing

        For ctr = 0 To ds.Rows.Count - 1
            dr = ds.Rows(ctr)

            ' Each row is taken from temp and filled before AddCodeRow places it in the returned
            ' table, in the same order as the rows of ds.
            Row = temp.NewCodeRow
            Row.CodeID = dbUtility.NullToZero(dr("CodeID"))
            Row.Name = dbUtility.NullToString(dr("Name"))
            temp.AddCodeRow(Row)
        Next
        Return temp
    End Function

    ''' <summary>
    ''' Returns a generic List of <see cref="Common.Business.Code"/> objects.
    ''' </summary>
    Public Function GetAllCodes() As List(Of Common.Business.Code)
        Dim builder As New System.Text.StringBuilder
        ' There is no WHERE clause, so every row of Codes is loaded and converted in one pass.
        builder.Append("SELECT * FROM [Codes]")

        Dim ds As Data.DataTable = AccessDb.GetDataTable(builder.ToString)
        Dim dr As Data.DataRow = Nothing

        Dim ctr As Integer
        Dim list As New List(Of Common.Business.Code)
        For ctr = 0 To ds.Rows.Count - 1
            dr = ds.Rows(ctr)
            Dim temp As New Common.Business.Code

            temp.CodeID = dbUtility.NullToZero(dr("CodeID"))
            temp.Name = dbUtility.NullToString(dr("Name"))
            list.Add(temp)
        Next

        Return list
    End Function

#End Region
#Region "Generated Insert/Update/Delete Methods"
    ''' <summary>
    ''' Inserts a row in the <c>Codes</c> table. Returns new integer id.
    ''' </summary>
    Public Function Insert(ByVal biz As Common.Business.Code) As Integer
        Dim sql As New System.Text.StringBuilder
        sql.Append("INSERT INTO [Codes] ( ")

        ' CodeID is left out of the column list, so the new row's key is not taken from biz.
        sql.Append("[Name] ")
        sql.Append(") VALUES ( ")

        ' Name is wrapped in double quotes, and each embedded double quote is doubled so the value
        ' stays one literal. For example, A"B is written as "A""B".
        sql.Append("""" & biz.Name.ToString.Replace("""", """""") & """")

        sql.Append(")")

        Dim newID As Integer

        ' The second argument is passed as True to AccessDb.Insert, and whatever integer it
        ' returns is handed back to the caller unchanged.
        newID = AccessDb.Insert(sql.ToString, True)
        Return newID
    End Function 'Insert

    ''' <summary>
    ''' Updates a record in the <c>Codes</c> table. 
    ''' </summary>
    Public Sub Update(ByVal biz As Common.Business.Code)
        Dim sql As New System.Text.StringBuilder
        sql.Append("UPDATE [Codes] ")
        sql.Append(" SET ")

        ' Name is the only column that is set. It gets the same quote doubling as Insert, so
        ' biz.CodeID picks the row but is never itself changed.
        sql.Append(" [Name]=""" & biz.Name.ToString.Replace("""", """""") & """ ")

        ' If no row has this CodeID, the statement matches nothing and no row changes.
        sql.Append(" WHERE [CodeID]=" & biz.CodeID.ToString)

        AccessDb.Update(sql.ToString)
    End Sub 'Update

    ''' <summary>
    ''' Deletes a row from the <c>Codes</c> table by its primary key.
    ''' </summary>
    Public Sub Delete(ByVal CodeID As Integer)
        ' The Catch block only rethrows with a bare Throw, so any failure reaches the caller with
        ' its original stack trace.
        Try
            Dim sql As New System.Text.StringBuilder
            ' DELETE * FROM is the Access form of a delete. The statement is sent through
            ' GetDataTable, and the table it returns is not kept.
            sql.Append("DELETE * FROM [Codes] WHERE ")
            sql.Append(" [CodeID]=" & CodeID.ToString)
            AccessDb.GetDataTable(sql.ToString)
        Catch ex As Exception
            Throw
        End Try
    End Sub 'Delete

    Public Sub DeleteWhere(ByVal WhereSQL As String)
        Dim sql As New System.Text.StringBuilder
        sql.Append("DELETE * FROM [Codes] WHERE ")
        ' The caller's condition is appended unchanged. For example, "[CodeID]>10" removes every
        ' code whose key is above 10, so the condition alone decides how many rows go.
        sql.Append(WhereSQL)
        AccessDb.GetDataTable(sql.ToString)
    End Sub 'Delete Where

#End Region

#Region "Custom Methods"

    'Methods to return related lists
    Public Function GetApplicants(ByVal biz As Common.Business.Code) As List(Of Common.Business.Applicant)
        Dim builder As New System.Text.StringBuilder
        builder.Append("SELECT * FROM [Applicants] ")
        builder.Append(" WHERE ")
        ' Applicants are linked to this code only through their CodeID column. A biz whose CodeID
        ' matches no applicant yields an empty list.
        builder.Append(" [Applicants].[CodeID]=" & biz.CodeID.ToString)
        Dim ds As Data.DataTable = AccessDb.GetDataTable(builder.ToString)

        Dim list As New List(Of Common.Business.Applicant)
        Dim ctr As Integer
        Dim Address1 As String
        Dim Address2 As String
        Dim Address3 As String
        Dim ApplicantID As Integer
        Dim ApplicationDate As Date
        Dim BirthDate As Date
        Dim CellPhone As String
        Dim City As String
        Dim CodeID As Integer
        Dim Comments As String
        Dim DateHired As Date
        Dim DateStamp As Date
        Dim Degrees As String
        Dim DistrictID As Integer
        Dim Email As String
        Dim Exemptions As Integer
        Dim FaxPhone As String
        Dim FirstName As String
        Dim GenderTypeID As Integer
        Dim HomePhone As String
        Dim IsMobile As Boolean
        Dim Languages As String
        Dim LastName As String
        Dim MiddleName As String
        Dim Name As String
        Dim OfficePhone As String
        Dim ReferenceID As Integer
        Dim TaxNumber As String
        Dim VeteranTypeID As Integer
        Dim Wages As Double
        Dim Zip As String

        Dim dr As Data.DataRow
        ' The locals declared above are reused on every pass, but each is assigned from the
        ' current row before the constructor call, so no value carries over from the previous
        ' applicant.
        For ctr = 0 To ds.Rows.Count - 1
            dr = ds.Rows(ctr)

            ' Each column is looked up by name. If the Applicants query lacks one of these
            ' columns, the DataRow indexer throws and the whole call fails.
            ApplicantID = dbUtility.NullToZero(dr("ApplicantID"))
            Address1 = dbUtility.NullToString(dr("Address1"))
            Address2 = dbUtility.NullToString(dr("Address2"))
            Address3 = dbUtility.NullToString(dr("Address3"))
            ApplicationDate = dbUtility.NullToDate(dr("ApplicationDate"))
            BirthDate = dbUtility.NullToDate(dr("BirthDate"))
            CellPhone = dbUtility.NullToString(dr("CellPhone"))
            City = dbUtility.NullToString(dr("City"))
            CodeID = dbUtility.NullToZero(dr("CodeID"))
            Comments = dbUtility.NullToString(dr("Comments"))
            DateHired = dbUtility.NullToDate(dr("DateHired"))
            DateStamp = dbUtility.NullToDate(dr("DateStamp"))
            Degrees = dbUtility.NullToString(dr("Degrees"))
            DistrictID = dbUtility.NullToZero(dr("DistrictID"))
            Email = dbUtility.NullToString(dr("Email"))
            Exemptions = dbUtility.NullToZero(dr("Exemptions"))
            FaxPhone = dbUtility.NullToString(dr("FaxPhone"))
            FirstName = dbUtility.NullToString(dr("FirstName"))
            GenderTypeID = dbUtility.NullToZero(dr("GenderTypeID"))
            HomePhone = dbUtility.NullToString(dr("HomePhone"))
            IsMobile = dbUtility.NullToBool(dr("IsMobile"))
            Languages = dbUtility.NullToString(dr("Languages"))
            LastName = dbUtility.NullToString(dr("LastName"))
            MiddleName = dbUtility.NullToString(dr("MiddleName"))
            Name = dbUtility.NullToString(dr("Name"))
            OfficePhone = dbUtility.NullToString(dr("OfficePhone"))
            ReferenceID = dbUtility.NullToZero(dr("ReferenceID"))
            TaxNumber = dbUtility.NullToString(dr("TaxNumber"))
            VeteranTypeID = dbUtility.NullToZero(dr("VeteranTypeID"))
            ' Wages is a Double but goes through the same NullToZero conversion as the integer
            ' fields.
            Wages = dbUtility.NullToZero(dr("Wages"))
            Zip = dbUtility.NullToString(dr("Zip"))

            ' Arguments are passed by position, so this order must match the Applicant
            ' constructor's parameters exactly. ApplicantID comes first even though the reads
            ' above are in a different order.
            list.Add(New Common.Business.Applicant(ApplicantID, Address1, Address2, Address3, ApplicationDate, BirthDate, CellPhone, City, CodeID, Comments, DateHired, DateStamp, Degrees, DistrictID, Email, Exemptions, FaxPhone, FirstName, GenderTypeID, HomePhone, IsMobile, Languages, LastName, MiddleName, Name, OfficePhone, ReferenceID, TaxNumber, VeteranTypeID, Wages, Zip))
        Next

        Return list
    End Function

    Public Function GetEmployees(ByVal biz As Common.Business.Code) As List(Of Common.Business.Employee)
        Dim builder As New System.Text.StringBuilder
        builder.Append("SELECT * FROM [Employees] ")
        builder.Append(" WHERE ")
        ' Employees are matched the same way as applicants, through their own CodeID column
        ' compared with biz.CodeID.
        builder.Append(" [Employees].[CodeID]=" & biz.CodeID.ToString)
        Dim ds As Data.DataTable = AccessDb.GetDataTable(builder.ToString)

        Dim list As New List(Of Common.Business.Employee)
        Dim ctr As Integer
        Dim Address1 As String
        Dim Address2 As String
        Dim Address3 As String
        Dim BirthDate As Date
        Dim BonusPercent As Integer
        Dim CellPhone As String
        Dim CityID As Integer
        Dim CodeID As Integer
        Dim Comments As String
        Dim DateStamp As Date
        Dim Degrees As String
        Dim DepartmentID As Integer
        Dim DistrictID As Integer
        Dim Email1 As String
        Dim Email2 As String
        Dim EmployeeID As Integer
        Dim Exemptions As Integer
        Dim FaxPhone As String
        Dim FirstName As String
        Dim GenderTypeID As Integer
        Dim HireDate As Date
        Dim HomePhone As String
        Dim IsHourly As Boolean
        Dim IsRehirable As Boolean
        Dim LaborerID As Integer
        Dim Languages As String
        Dim LastName As String
        Dim LocationID As Integer
        Dim MiddleName As String
        Dim MobilityTypeID As Integer
        Dim Name As String
        Dim Number As String
        Dim OfficePhone As String
        Dim PlanID As Integer
        Dim PositionDate As Date
        Dim PositionID As Integer
        Dim ReferenceID As Integer
        Dim ReviewDate As Date
        Dim Salary As Double
        Dim SeparationDate As Date
        Dim StatusID As Integer
        Dim SupervisorEmployeeID As Integer
        Dim TaxNumber As String
        Dim VeteranTypeID As Integer
        Dim W4StatusID As Integer
        Dim ZipCode As String

        Dim dr As Data.DataRow
        For ctr = 0 To ds.Rows.Count - 1
            dr = ds.Rows(ctr)

            ' The columns differ from Applicants: Email1 and Email2 instead of Email, and ZipCode
            ' instead of Zip. A name that is not in the Employees table makes the indexer throw.
            EmployeeID = dbUtility.NullToZero(dr("EmployeeID"))
            Address1 = dbUtility.NullToString(dr("Address1"))
            Address2 = dbUtility.NullToString(dr("Address2"))
            Address3 = dbUtility.NullToString(dr("Address3"))
            BirthDate = dbUtility.NullToDate(dr("BirthDate"))
            BonusPercent = dbUtility.NullToZero(dr("BonusPercent"))
            CellPhone = dbUtility.NullToString(dr("CellPhone"))
            CityID = dbUtility.NullToZero(dr("CityID"))
            CodeID = dbUtility.NullToZero(dr("CodeID"))
            Comments = dbUtility.NullToString(dr("Comments"))
            DateStamp = dbUtility.NullToDate(dr("DateStamp"))
            Degrees = dbUtility.NullToString(dr("Degrees"))
            DepartmentID = dbUtility.NullToZero(dr("DepartmentID"))
            DistrictID = dbUtility.NullToZero(dr("DistrictID"))
            Email1 = dbUtility.NullToString(dr("Email1"))
            Email2 = dbUtility.NullToString(dr("Email2"))
            Exemptions = dbUtility.NullToZero(dr("Exemptions"))
            FaxPhone = dbUtility.NullToString(dr("FaxPhone"))
            FirstName = dbUtility.NullToString(dr("FirstName"))
            GenderTypeID = dbUtility.NullToZero(dr("GenderTypeID"))
            HireDate = dbUtility.NullToDate(dr("HireDate"))
            HomePhone = dbUtility.NullToString(dr("HomePhone"))
            IsHourly = dbUtility.NullToBool(dr("IsHourly"))
            IsRehirable = dbUtility.NullToBool(dr("IsRehirable"))
            LaborerID = dbUtility.NullToZero(dr("LaborerID"))
            Languages = dbUtility.NullToString(dr("Languages"))
            LastName = dbUtility.NullToString(dr("LastName"))
            LocationID = dbUtility.NullToZero(dr("LocationID"))
            MiddleName = dbUtility.NullToString(dr("MiddleName"))
            MobilityTypeID = dbUtility.NullToZero(dr("MobilityTypeID"))
            Name = dbUtility.NullToString(dr("Name"))
            Number = dbUtility.NullToString(dr("Number"))
            OfficePhone = dbUtility.NullToString(dr("OfficePhone"))
            PlanID = dbUtility.NullToZero(dr("PlanID"))
            PositionDate = dbUtility.NullToDate(dr("PositionDate"))
            PositionID = dbUtility.NullToZero(dr("PositionID"))
            ReferenceID = dbUtility.NullToZero(dr("ReferenceID"))
            ReviewDate = dbUtility.NullToDate(dr("ReviewDate"))
            ' Salary is a Double and, like Wages, is read through NullToZero.
            Salary = dbUtility.NullToZero(dr("Salary"))
            SeparationDate = dbUtility.NullToDate(dr("SeparationDate"))
            StatusID = dbUtility.NullToZero(dr("StatusID"))
            SupervisorEmployeeID = dbUtility.NullToZero(dr("SupervisorEmployeeID"))
            TaxNumber = dbUtility.NullToString(dr("TaxNumber"))
            VeteranTypeID = dbUtility.NullToZero(dr("VeteranTypeID"))
            W4StatusID = dbUtility.NullToZero(dr("W4StatusID"))
            ZipCode = dbUtility.NullToString(dr("ZipCode"))

            ' Positional arguments again, so the 46 values must stay in the Employee constructor's
            ' parameter order. A swap between two fields of the same type would compile without
            ' error and silently misplace the data.
            list.Add(New Common.Business.Employee(EmployeeID, Address1, Address2, Address3, BirthDate, BonusPercent, CellPhone, CityID, CodeID, Comments, DateStamp, Degrees, DepartmentID, DistrictID, Email1, Email2, Exemptions, FaxPhone, FirstName, GenderTypeID, HireDate, HomePhone, IsHourly, IsRehirable, LaborerID, Languages, LastName, LocationID, MiddleName, MobilityTypeID, Name, Number, OfficePhone, PlanID, PositionDate, PositionID, ReferenceID, ReviewDate, Salary, SeparationDate, StatusID, SupervisorEmployeeID, TaxNumber, VeteranTypeID, W4StatusID, ZipCode))
        Next

        Return list
    End Function


    Public Function Count() As Integer
        Dim builder As New System.Text.StringBuilder
        ' Every row is fetched and then counted on the client, so the cost grows with the size of
        ' Codes.
        builder.Append("SELECT * FROM [Codes]")
        Dim ds As Data.DataTable = AccessDb.GetDataTable(builder.ToString)
        ' An empty table returns 0.
        Return ds.Rows.Count
    End Function
#End Region

End Class
End Namespace
