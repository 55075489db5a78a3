Namespace Database.Access
Public Class PositionDAO

  ''' <summary>
  ''' PositionDAO declares no fields, so instances hold no state between calls. Each method builds
  ''' its own SQL text and hands it to the shared AccessDb helpers. Creating a new instance or
  ''' reusing one behaves the same.
  ''' </summary>
  Public Sub New()
    InitializeClass()
  End Sub

  ''' <summary>
  ''' InitializeClass is the constructor's only step and contains no statements, so construction has
  ''' no effects.
  ''' </summary>
  Private Sub InitializeClass()

  End Sub

  ''' <summary>
  ''' Looks up one Positions row by its key and returns Nothing when no row matches. Callers must
  ''' check for Nothing before using the result.
  ''' </summary>
  Public Function GetByPrimaryKey(ByVal PositionID As Integer) As Common.Business.Position
    Dim sb As System.Text.StringBuilder = New System.Text.StringBuilder()
    sb.Append("SELECT * FROM [Positions] WHERE ")
    ' The integer key is concatenated directly, so the condition reads, for example, "
    ' [PositionID]=42". The leading space keeps it apart from WHERE.
    sb.Append(" [PositionID]=" + PositionID.ToString())

    Dim dt As DataTable = AccessDb.GetDataTable(sb.ToString())

    Dim dr As DataRow = Nothing

    ' An empty result ends here. Otherwise only the first row is read, because PositionID is used
    ' as the table's key.
    If dt.Rows.Count = 0 Then Return Nothing
    dr = dt.Rows(0)

    Dim biz As New Common.Business.Position

    ' Every column is read through a dbUtility helper chosen by the property's type: NullToZero
    ' for numbers, NullToDate for DateStamp and NullToString for text. The same seven-column
    ' mapping appears in the two list readers and the typed-table reader, so a new column must be
    ' added to all four.
    biz.PositionID = dbUtility.NullToZero(dr("PositionID"))
    biz.BaseSalary = dbUtility.NullToZero(dr("BaseSalary"))
    biz.DateStamp = dbUtility.NullToDate(dr("DateStamp"))
    biz.Description = dbUtility.NullToString(dr("Description"))
    biz.Grade = dbUtility.NullToZero(dr("Grade"))
    biz.Name = dbUtility.NullToString(dr("Name"))
    biz.Points = dbUtility.NullToZero(dr("Points"))

    Return biz

  End Function

  ''' <summary>
  ''' WhereSQL is appended verbatim after "WHERE ", so the caller supplies the whole condition, e.g.
  ''' "[Grade]&gt;3 ORDER BY [Name]". An empty string leaves a bare WHERE at the end of the
  ''' statement.
  ''' </summary>
  Public Function GetPositionsWhere(ByVal WhereSQL As String) As List(Of Common.Business.Position)
    Dim sb As System.Text.StringBuilder = New System.Text.StringBuilder()
    sb.Append("SELECT * FROM [Positions] WHERE ")
    sb.Append(WhereSQL)

    Dim dt As DataTable = AccessDb.GetDataTable(sb.ToString())

    Dim biz As Common.Business.Position
    Dim dr As DataRow = Nothing
    Dim list As New List(Of Common.Business.Position)
    ' Each result row gets a fresh Position object. When the query matches nothing, the loop body
    ' never runs and an empty list is returned rather than Nothing.
    For x As Integer = 0 To dt.Rows.Count - 1
      dr = dt.Rows(x)

      biz = New Common.Business.Position

      biz.PositionID = dbUtility.NullToZero(dr("PositionID"))
      biz.BaseSalary = dbUtility.NullToZero(dr("BaseSalary"))
      biz.DateStamp = dbUtility.NullToDate(dr("DateStamp"))
      biz.Description = dbUtility.NullToString(dr("Description"))
      biz.Grade = dbUtility.NullToZero(dr("Grade"))
      biz.Name = dbUtility.NullToString(dr("Name"))
      biz.Points = dbUtility.NullToZero(dr("Points"))

      list.Add(biz)

    Next

    Return list

  End Function

  ''' <summary>
  ''' Uses the same filtered query as GetPositionsWhere but fills a Schema.PositionTable instead of
  ''' a list. This suits callers that bind to a table.
  ''' </summary>
  Public Function GetPositionTableWhere(ByVal WhereSQL As String) As Schema.PositionTable
    Dim sb As System.Text.StringBuilder = New System.Text.StringBuilder()
    sb.Append("SELECT * FROM [Positions] WHERE ")
    sb.Append(WhereSQL)

    Dim dt As DataTable = AccessDb.GetDataTable(sb.ToString())

    Dim biz As Schema.PositionRow
    Dim dr As DataRow = Nothing
    Dim dataTable As New Schema.PositionTable()

    biz = Nothing

    For x As Integer = 0 To dt.Rows.Count - 1
      dr = dt.Rows(x)

      ' The row is created by the table's own NewPositionRow so that it carries that table's
      ' columns. It is attached with AddPositionRow only after every field has been assigned.
      biz = dataTable.NewPositionRow()

      biz.PositionID = dbUtility.NullToZero(dr("PositionID"))
      biz.BaseSalary = dbUtility.NullToZero(dr("BaseSalary"))
      biz.DateStamp = dbUtility.NullToDate(dr("DateStamp"))
      biz.Description = dbUtility.NullToString(dr("Description"))
      biz.Grade = dbUtility.NullToZero(dr("Grade"))
      biz.Name = dbUtility.NullToString(dr("Name"))
      biz.Points = dbUtility.NullToZero(dr("Points"))

      dataTable.AddPositionRow(biz)

    Next

    Return dataTable

  End Function

  ''' <summary>
  ''' Reads the whole Positions table with no filter. The per-row mapping is identical to
  ''' GetPositionsWhere.
  ''' </summary>
  Public Function GetAllPositions() As List(Of Common.Business.Position)
    Dim sb As System.Text.StringBuilder = New System.Text.StringBuilder()
    sb.Append("SELECT * FROM [Positions]")

    Dim dt As DataTable = AccessDb.GetDataTable(sb.ToString())

    Dim biz As Common.Business.Position
    Dim dr As DataRow = Nothing
    Dim list As New List(Of Common.Business.Position)
    For x As Integer = 0 To dt.Rows.Count - 1
      dr = dt.Rows(x)

      biz = New Common.Business.Position

      biz.PositionID = dbUtility.NullToZero(dr("PositionID"))
      biz.BaseSalary = dbUtility.NullToZero(dr("BaseSalary"))
      biz.DateStamp = dbUtility.NullToDate(dr("DateStamp"))
      biz.Description = dbUtility.NullToString(dr("Description"))
      biz.Grade = dbUtility.NullToZero(dr("Grade"))
      biz.Name = dbUtility.NullToString(dr("Name"))
      biz.Points = dbUtility.NullToZero(dr("Points"))

      list.Add(biz)

    Next

    Return list

  End Function

  ''' <summary>
  ''' PositionID is left out of the column list, so the database supplies it. The value returned by
  ''' AccessDb.Insert, called with True, is converted with CInt and handed back to the caller.
  ''' </summary>
  Public Function Insert(ByVal biz As Common.Business.Position) As Integer
    Dim sb As System.Text.StringBuilder = New System.Text.StringBuilder()
    sb.Append("INSERT INTO [Positions] ( ")
    sb.Append("[BaseSalary], ")
    sb.Append("[DateStamp], ")
    sb.Append("[Description], ")
    sb.Append("[Grade], ")
    sb.Append("[Name], ")
    sb.Append("[Points] ")
    sb.Append(") VALUES ( ")
    ' Numeric fields are wrapped in single quotes. Their text comes from ToString with no culture
    ' argument, so the current culture formats them.
    sb.Append("'" + biz.BaseSalary.ToString() + "'")
    sb.Append(", ")
    ' DateStamp is written with the invariant culture in a fixed year-month-day, 24-hour pattern,
    ' so the literal does not change with the machine's regional settings.
    sb.Append("'" + biz.DateStamp.ToString("yyyy-MM-dd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) + "'")
    sb.Append(", ")
    ' Text fields are enclosed in double quotes, and every embedded double quote is doubled. For
    ' example, a Description of Say "hi" becomes "Say ""hi""". ToString is called on Description
    ' and Name, so neither may be Nothing.
    sb.Append("""" + biz.Description.ToString().Replace("""", """""") + """")
    sb.Append(", ")
    sb.Append("'" + biz.Grade.ToString() + "'")
    sb.Append(", ")
    sb.Append("""" + biz.Name.ToString().Replace("""", """""") + """")
    sb.Append(", ")
    sb.Append("'" + biz.Points.ToString() + "'")
    sb.Append(")")

    Return CInt(AccessDb.Insert(sb.ToString(), True))

  End Function

  ''' <summary>
  ''' Rewrites every non-key column of the row whose PositionID matches biz.PositionID. The key
  ''' itself is never changed. If no row has that ID, the statement matches nothing.
  ''' </summary>
  Public Sub Update(ByVal biz As Common.Business.Position)
    Dim sb As System.Text.StringBuilder = New System.Text.StringBuilder()
    sb.Append("UPDATE [Positions] ")
    sb.Append(" SET ")
    ' The quoting rules match Insert: numbers in single quotes, the date in the invariant pattern,
    ' and text in double quotes with inner double quotes doubled. Keep both methods in step when a
    ' column is added.
    sb.Append(" [BaseSalary]='" + biz.BaseSalary.ToString() + "', ")
    sb.Append(" [DateStamp]='" + biz.DateStamp.ToString("yyyy-MM-dd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) + "', ")
    sb.Append(" [Description]=""" + biz.Description.ToString().Replace("""", """""") + """, ")
    sb.Append(" [Grade]='" + biz.Grade.ToString() + "', ")
    sb.Append(" [Name]=""" + biz.Name.ToString().Replace("""", """""") + """, ")
    sb.Append(" [Points]='" + biz.Points.ToString() + "' ")
    sb.Append(" WHERE [PositionID]=" + biz.PositionID.ToString())

    AccessDb.Update(sb.ToString())

  End Sub

  ''' <summary>
  ''' Removes the single position with the given key. The statement is sent through
  ''' AccessDb.GetDataTable, and nothing is returned to the caller.
  ''' </summary>
  Public Sub Delete(ByVal PositionID As Integer)
    Try
      Dim sb As System.Text.StringBuilder = New System.Text.StringBuilder()
      sb.Append("DELETE * FROM [Positions] WHERE ")
      sb.Append(" [PositionID]=" + PositionID.ToString())

      ' An exception from the database, for instance when related rows still reference this
      ' position, is rethrown unchanged with its original stack.
      AccessDb.GetDataTable(sb.ToString())
    Catch ex As Exception
      'The relationship may be required somewhere cascading deletes is not appropriate.
      Throw
    End Try

  End Sub

  ''' <summary>
  ''' Deletes every Positions row matching the caller's condition. WhereSQL is appended as-is, with
  ''' the same empty-string behaviour as GetPositionsWhere, and there is no try block around the
  ''' call.
  ''' </summary>
  Public Sub DeleteWhere(ByVal WhereSQL As String)
    Dim sb As System.Text.StringBuilder = New System.Text.StringBuilder()
    sb.Append("DELETE * FROM [Positions] WHERE ")
    sb.Append(WhereSQL)

    AccessDb.GetDataTable(sb.ToString())

  End Sub

  ''' <summary>
  ''' Returns the Applications rows whose PositionID equals that of biz. biz must not be Nothing,
  ''' and a position with no applications yields an empty list.
  ''' </summary>
  Public Function GetApplications(ByVal biz As Common.Business.Position) As List(Of Common.Business.Application)
    Dim sb As System.Text.StringBuilder = New System.Text.StringBuilder()
    sb.Append("SELECT * FROM [Applications] ")
    sb.Append(" WHERE ")

    sb.Append(" [Applications].[PositionID]=" + biz.PositionID.ToString())

    Dim dt As DataTable = AccessDb.GetDataTable(sb.ToString())

    Dim bizList As New List(Of Common.Business.Application)

    For i As Integer = 0 To dt.Rows.Count - 1
      Dim dr As DataRow = dt.Rows(i)

      ' Column values are first read into locals, because Application is built through its
      ' constructor rather than through properties. The argument order in the constructor call
      ' must match that constructor's parameter order.
      Dim ApplicationID As Integer = dbUtility.NullToZero(dr("ApplicationID"))
      Dim ApplicantID As Integer = dbUtility.NullToZero(dr("ApplicantID"))
      Dim DateStamp As Date = dbUtility.NullToDate(dr("DateStamp"))
      Dim DepartmentID As Integer = dbUtility.NullToZero(dr("DepartmentID"))
      Dim PositionID As Integer = dbUtility.NullToZero(dr("PositionID"))

      Dim newBiz As New Common.Business.Application(ApplicationID, ApplicantID, DateStamp, DepartmentID, PositionID)

      bizList.Add(newBiz)

    Next

    Return bizList

  End Function

  ''' <summary>
  ''' Returns every Employees row that references this position. Each row is mapped field by field
  ''' into the Employee constructor.
  ''' </summary>
  Public Function GetEmployees(ByVal biz As Common.Business.Position) As List(Of Common.Business.Employee)
    Dim sb As System.Text.StringBuilder = New System.Text.StringBuilder()
    sb.Append("SELECT * FROM [Employees] ")
    sb.Append(" WHERE ")

    sb.Append(" [Employees].[PositionID]=" + biz.PositionID.ToString())

    Dim dt As DataTable = AccessDb.GetDataTable(sb.ToString())

    Dim bizList As New List(Of Common.Business.Employee)

    For i As Integer = 0 To dt.Rows.Count - 1
      Dim dr As DataRow = dt.Rows(i)

      ' These locals follow the Employee constructor's parameter list. Dates use NullToDate, flags
      ' use NullToBool, numeric columns use NullToZero and text columns use NullToString.
      Dim EmployeeID As Integer = dbUtility.NullToZero(dr("EmployeeID"))
      Dim Address1 As String = dbUtility.NullToString(dr("Address1"))
      Dim Address2 As String = dbUtility.NullToString(dr("Address2"))
      Dim Address3 As String = dbUtility.NullToString(dr("Address3"))
      Dim BirthDate As Date = dbUtility.NullToDate(dr("BirthDate"))
      Dim BonusPercent As Integer = dbUtility.NullToZero(dr("BonusPercent"))
      Dim CellPhone As String = dbUtility.NullToString(dr("CellPhone"))
      Dim CityID As Integer = dbUtility.NullToZero(dr("CityID"))
      Dim CodeID As Integer = dbUtility.NullToZero(dr("CodeID"))
      Dim Comments As String = dbUtility.NullToString(dr("Comments"))
      Dim DateStamp As Date = dbUtility.NullToDate(dr("DateStamp"))
      Dim Degrees As String = dbUtility.NullToString(dr("Degrees"))
      Dim DepartmentID As Integer = dbUtility.NullToZero(dr("DepartmentID"))
      Dim DistrictID As Integer = dbUtility.NullToZero(dr("DistrictID"))
      Dim Email1 As String = dbUtility.NullToString(dr("Email1"))
      Dim Email2 As String = dbUtility.NullToString(dr("Email2"))
      Dim Exemptions As Integer = dbUtility.NullToZero(dr("Exemptions"))
      Dim FaxPhone As String = dbUtility.NullToString(dr("FaxPhone"))
      Dim FirstName As String = dbUtility.NullToString(dr("FirstName"))
      Dim GenderTypeID As Integer = dbUtility.NullToZero(dr("GenderTypeID"))
      Dim HireDate As Date = dbUtility.NullToDate(dr("HireDate"))
      Dim HomePhone As String = dbUtility.NullToString(dr("HomePhone"))
      Dim IsHourly As Boolean = dbUtility.NullToBool(dr("IsHourly"))
      Dim IsRehirable As Boolean = dbUtility.NullToBool(dr("IsRehirable"))
      Dim LaborerID As Integer = dbUtility.NullToZero(dr("LaborerID"))
      Dim Languages As String = dbUtility.NullToString(dr("Languages"))
      Dim LastName As String = dbUtility.NullToString(dr("LastName"))
      Dim LocationID As Integer = dbUtility.NullToZero(dr("LocationID"))
      Dim MiddleName As String = dbUtility.NullToString(dr("MiddleName"))
      Dim MobilityTypeID As Integer = dbUtility.NullToZero(dr("MobilityTypeID"))
      Dim Name As String = dbUtility.NullToString(dr("Name"))
      Dim Number As String = dbUtility.NullToString(dr("Number"))
      Dim OfficePhone As String = dbUtility.NullToString(dr("OfficePhone"))
      Dim PlanID As Integer = dbUtility.NullToZero(dr("PlanID"))
      Dim PositionDate As Date = dbUtility.NullToDate(dr("PositionDate"))
      Dim PositionID As Integer = dbUtility.NullToZero(dr("PositionID"))
      Dim ReferenceID As Integer = dbUtility.NullToZero(dr("ReferenceID"))
      Dim ReviewDate As Date = dbUtility.NullToDate(dr("ReviewDate"))
      ' Salary is the only Double here and is read through NullToZero like the integer columns.
      ' The result is then assigned to a Double local.
      Dim Salary As Double = dbUtility.NullToZero(dr("Salary"))
      Dim SeparationDate As Date = dbUtility.NullToDate(dr("SeparationDate"))
      Dim StatusID As Integer = dbUtility.NullToZero(dr("StatusID"))
      Dim SupervisorEmployeeID As Integer = dbUtility.NullToZero(dr("SupervisorEmployeeID"))
      Dim TaxNumber As String = dbUtility.NullToString(dr("TaxNumber"))
      Dim VeteranTypeID As Integer = dbUtility.NullToZero(dr("VeteranTypeID"))
      Dim W4StatusID As Integer = dbUtility.NullToZero(dr("W4StatusID"))
      Dim ZipCode As String = dbUtility.NullToString(dr("ZipCode"))

      ' The 46 arguments are positional. Reordering either this list or the constructor's
      ' parameters would silently put values into the wrong fields whenever the types line up.
      Dim newBiz As New Common.Business.Employee(EmployeeID, Address1, Address2, Address3, BirthDate, BonusPercent, CellPhone, CityID, CodeID, Comments, DateStamp, Degrees, DepartmentID, DistrictID, Email1, Email2, Exemptions, FaxPhone, FirstName, GenderTypeID, HireDate, HomePhone, IsHourly, IsRehirable, LaborerID, Languages, LastName, LocationID, MiddleName, MobilityTypeID, Name, Number, OfficePhone, PlanID, PositionDate, PositionID, ReferenceID, ReviewDate, Salary, SeparationDate, StatusID, SupervisorEmployeeID, TaxNumber, VeteranTypeID, W4StatusID, ZipCode)

      bizList.Add(newBiz)

    Next

    Return bizList

  End Function

  ''' <summary>
  ''' Returns the Successions rows tied to this position, built through the Succession constructor
  ''' in the same way as GetApplications.
  ''' </summary>
  Public Function GetSuccessions(ByVal biz As Common.Business.Position) As List(Of Common.Business.Succession)
    Dim sb As System.Text.StringBuilder = New System.Text.StringBuilder()
    sb.Append("SELECT * FROM [Successions] ")
    sb.Append(" WHERE ")

    sb.Append(" [Successions].[PositionID]=" + biz.PositionID.ToString())

    Dim dt As DataTable = AccessDb.GetDataTable(sb.ToString())

    Dim bizList As New List(Of Common.Business.Succession)

    For i As Integer = 0 To dt.Rows.Count - 1
      Dim dr As DataRow = dt.Rows(i)

      Dim SuccessionID As Integer = dbUtility.NullToZero(dr("SuccessionID"))
      Dim DateStamp As Date = dbUtility.NullToDate(dr("DateStamp"))
      Dim DepartmentID As Integer = dbUtility.NullToZero(dr("DepartmentID"))
      Dim EligibilityDate As Date = dbUtility.NullToDate(dr("EligibilityDate"))
      Dim EmployeeID As Integer = dbUtility.NullToZero(dr("EmployeeID"))
      Dim LocationID As Integer = dbUtility.NullToZero(dr("LocationID"))
      Dim PositionID As Integer = dbUtility.NullToZero(dr("PositionID"))
      Dim Probability As Integer = dbUtility.NullToZero(dr("Probability"))
      Dim Risk As Integer = dbUtility.NullToZero(dr("Risk"))

      ' The argument order must follow the Succession constructor's parameters. Probability and
      ' Risk are both Integers, so swapping them would go unnoticed by the compiler.
      Dim newBiz As New Common.Business.Succession(SuccessionID, DateStamp, DepartmentID, EligibilityDate, EmployeeID, LocationID, PositionID, Probability, Risk)

      bizList.Add(newBiz)

    Next

    Return bizList

  End Function

  ''' <summary>
  ''' Counts positions by loading every row and reading Rows.Count, which gives 0 for an empty
  ''' table. The cost grows with the size of the table, because all rows are loaded.
  ''' </summary>
  Public Function Count() As Integer
    Dim sb As System.Text.StringBuilder = New System.Text.StringBuilder()
    sb.Append("SELECT * FROM [Positions]")

    Dim dt As DataTable = AccessDb.GetDataTable(sb.ToString())

    Return dt.Rows.Count

  End Function

End Class
End Namespace
