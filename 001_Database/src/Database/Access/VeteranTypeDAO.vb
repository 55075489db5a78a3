Namespace Database.Access
Public Class VeteranTypeDAO
  ''' <summary>
  ''' Class constructor
  ''' </summary>
  ''' <remarks>
  ''' Type: ClassConstructor
  ''' </remarks>
  Public Sub New()

    InitializeClass()

  End Sub

  ''' <summary>
  ''' Initializes the class
  ''' </summary>
  ''' <remarks>
  ''' Type: ClassConstructor
  ''' </remarks>
  Private Sub InitializeClass()

  End Sub

  ''' <summary>
  ''' Returns an object populated with a record
  ''' </summary>
  ''' <remarks>
  ''' Type: GetByPrimaryKey
  ''' </remarks>
  Public Function GetByPrimaryKey( _
    ByVal VeteranTypeID As Integer) As Common.Business.VeteranType

    Dim _dt As DataTable
    Dim _dr As DataRow
    Dim _sql As New Text.StringBuilder

    'Build SQL
    _sql.Append("SELECT * FROM [VeteranTypes] WHERE ")
    _sql.Append(" [VeteranTypeID]=" + VeteranTypeID.ToString())

    'Execute SQL
    _dt = AccessDb.GetDataTable(_sql.ToString())

    _dr = Nothing

    If _dt.Rows.Count = 0 Then Return Nothing

    _dr = _dt.Rows(0)

    'Create the business object
    Dim _rtn As New Common.Business.VeteranType

    'Populate the object with the result
    _rtn.VeteranTypeID = dbUtility.NullToZero(_dr("VeteranTypeID"))
    _rtn.Name = dbUtility.NullToString(_dr("Name"))

    'Return object
    Return _rtn

  End Function

  ''' <summary>
  ''' Returns an object populated with records filtered by a Where clause
  ''' </summary>
  ''' <remarks>
  ''' Type: GetWhere
  ''' </remarks>
  Public Function GetVeteranTypesWhere(ByVal WhereSQL As String) As List(Of Common.Business.VeteranType)

    Dim _dt As DataTable
    Dim _dr As DataRow
    Dim _sql As New Text.StringBuilder
    Dim _x As Integer

    'Build SQL
    _sql.Append("SELECT * FROM [VeteranTypes] WHERE ")
    _sql.Append(WhereSQL)

    'Execute SQL
    _dt = AccessDb.GetDataTable(_sql.ToString())

    _dr = Nothing

    'Create the return object
    Dim _rtn As New List(Of Common.Business.VeteranType)

    'Loop through the results
    For _x = 0 To _dt.Rows.Count - 1
      _dr = _dt.Rows(_x)

      'Create the business object
      Dim _biz As New Common.Business.VeteranType

      'Populate the object with the result
      _biz.VeteranTypeID = dbUtility.NullToZero(_dr("VeteranTypeID"))
      _biz.Name = dbUtility.NullToString(_dr("Name"))

      'Add it to the _rtn object
      _rtn.Add(_biz)

    Next

    'REturn object
    Return _rtn

  End Function

  ''' <summary>
  ''' Returns a Table object populated with records filtered by a Where clause
  ''' </summary>
  ''' <remarks>
  ''' Type: GetWhere
  ''' </remarks>
  Public Function GetVeteranTypeTableWhere(ByVal WhereSQL As String) As Schema.VeteranTypeTable

    Dim _dt As DataTable
    Dim _dr As DataRow
    Dim _sql As New Text.StringBuilder
    Dim _x As Integer

    'Build SQL
    _sql.Append("SELECT * FROM [VeteranTypes] WHERE ")
    _sql.Append(WhereSQL)

    'Execute SQL
    _dt = AccessDb.GetDataTable(_sql.ToString())

    _dr = Nothing

    'Create the return object
    Dim _rtn As New Schema.VeteranTypeTable
    Dim _rowRtn As Schema.VeteranTypeRow = Nothing

    'Loop through the results
    For _x = 0 To _dt.Rows.Count - 1
      _dr = _dt.Rows(_x)
      _rowRtn = _rtn.NewVeteranTypeRow()

      'Populate the object with the result
      _rowRtn.VeteranTypeID = dbUtility.NullToZero(_dr("VeteranTypeID"))
      _rowRtn.Name = dbUtility.NullToString(_dr("Name"))

      'Add it to the _rtn object
      _rtn.AddVeteranTypeRow(_rowRtn)

    Next

    'REturn object
    Return _rtn

  End Function

  ''' <summary>
  ''' Returns an object populated with all of the rows in the table
  ''' </summary>
  ''' <remarks>
  ''' Type: GetAll
  ''' </remarks>
  Public Function GetAllVeteranTypes() As List(Of Common.Business.VeteranType)

    Dim _dt As DataTable
    Dim _dr As DataRow
    Dim _sql As New Text.StringBuilder
    Dim _x As Integer

    'Build SQL
    _sql.Append("SELECT * FROM [VeteranTypes]")

    'Execute SQL
    _dt = AccessDb.GetDataTable(_sql.ToString())

    _dr = Nothing

    'Create the return object
    Dim _rtn As New List(Of Common.Business.VeteranType)

    'Loop through the results
    For _x = 0 To _dt.Rows.Count - 1
      _dr = _dt.Rows(_x)

      'Create the business object
      Dim _biz As New Common.Business.VeteranType

      'Populate the object with the result
      _biz.VeteranTypeID = dbUtility.NullToZero(_dr("VeteranTypeID"))
      _biz.Name = dbUtility.NullToString(_dr("Name"))

      'Add it to the _rtn object
      _rtn.Add(_biz)

    Next

    'Return object
    Return _rtn

  End Function

  ''' <summary>
  ''' Inserts a record into the database
  ''' </summary>
  ''' <remarks>
  ''' Note that All fields are inserted here.  Edit this function
  ''' if you don't want all fields to be inserted }
  ''' Type: Save
  ''' </remarks>
  Public Function Insert(ByVal biz As Common.Business.VeteranType) As Integer

    Dim _sql As New Text.StringBuilder
    Dim _pk As Integer = 0

    'Build SQL
    _sql.Append("INSERT INTO [VeteranTypes] ( ")
    _sql.Append("[Name] ")
    _sql.Append(") VALUES ( ")
    _sql.Append("""" + biz.Name.ToString.Replace("""", """""") + """")
    _sql.Append(")")

    'Execute SQL
    _pk = AccessDb.Insert(_sql.ToString(), True)

    'Return the new ID
    Return _pk

  End Function

  ''' <summary>
  ''' Updates a record in the database
  ''' </summary>
  ''' <remarks>
  ''' type: Save
  ''' </remarks>
  Public Sub Update(ByVal biz As Common.Business.VeteranType)

    Dim _sql As New Text.StringBuilder

    'Build SQL
    _sql.Append("UPDATE [VeteranTypes] ")
    _sql.Append(" SET ")
    _sql.Append(" [Name]=""" + biz.Name.ToString.Replace("""", """""") + """ ")
    _sql.Append(" WHERE [VeteranTypeID]=" + biz.VeteranTypeID.ToString())

    'Execute SQL
    AccessDb.Update(_sql.ToString())

  End Sub

  ''' <summary>
  ''' Deletes a record from the database by its primary key
  ''' </summary>
  ''' <remarks>
  ''' Type: Delete
  ''' </remarks>
  Public Sub Delete(ByVal VeteranTypeID As Integer)

    Try

      Dim _sql As New Text.StringBuilder

      'Build SQL
      _sql.Append("DELETE * FROM [VeteranTypes] WHERE ")
      _sql.Append(" [VeteranTypeID]=" + VeteranTypeID.ToString())

      'Execute SQL
      AccessDb.GetDataTable(_sql.ToString())

    Catch ex As Exception
      Throw
    End Try

  End Sub

  ''' <summary>
  ''' Deletes a record from the database
  ''' </summary>
  ''' <remarks>
  ''' Type: DeleteWhere
  ''' </remarks>
  Public Sub DeleteWhere(ByVal WhereSQL As String)

    Dim _sql As New Text.StringBuilder

    'Build SQL
    _sql.Append("DELETE * FROM [VeteranTypes] WHERE ")
    _sql.Append(WhereSQL)

    'Execute SQL
    AccessDb.GetDataTable(_sql.ToString())

  End Sub

  ''' <summary>
  ''' Gets a collection of child Applicants objects
  ''' </summary>
  ''' <remarks>
  ''' Type: GetChildren
  ''' </remarks>
  Public Function GetApplicants(ByVal biz As Common.Business.VeteranType) As List(Of Common.Business.Applicant)

    Dim _sql As New Text.StringBuilder
    Dim _dt As DataTable
    Dim _dr As DataRow
    Dim _x As Integer

    'Build SQL
    _sql.Append("SELECT * FROM [Applicants] ")
    _sql.Append(" WHERE ")
    _sql.Append(" [Applicants].[VeteranTypeID]=" + biz.VeteranTypeID.ToString())

    'Execute SQL
    _dt = AccessDb.GetDataTable(_sql.ToString())

    'Create Return Object
    Dim _rtn As New List(Of Common.Business.Applicant)

    'Loop through results
    For _x = 0 To _dt.Rows.Count - 1
      _dr = _dt.Rows(_x)

      'Variables to hold the primary key
      Dim _applicantID As Integer

      'Create new object
      Dim _biz As Common.Business.Applicant

      'Load each of the primary keys so we can use the constructor
      _applicantID = dbUtility.NullToZero(_dr("ApplicantID"))

      'create business Applicant object
      _biz = New Common.Business.Applicant( _
        _applicantID, _
        dbUtility.NullToString(_dr("Address1")), _
        dbUtility.NullToString(_dr("Address2")), _
        dbUtility.NullToString(_dr("Address3")), _
        dbUtility.NullToDate(_dr("ApplicationDate")), _
        dbUtility.NullToDate(_dr("BirthDate")), _
        dbUtility.NullToString(_dr("CellPhone")), _
        dbUtility.NullToString(_dr("City")), _
        dbUtility.NullToZero(_dr("CodeID")), _
        dbUtility.NullToString(_dr("Comments")), _
        dbUtility.NullToDate(_dr("DateHired")), _
        dbUtility.NullToDate(_dr("DateStamp")), _
        dbUtility.NullToString(_dr("Degrees")), _
        dbUtility.NullToZero(_dr("DistrictID")), _
        dbUtility.NullToString(_dr("Email")), _
        dbUtility.NullToZero(_dr("Exemptions")), _
        dbUtility.NullToString(_dr("FaxPhone")), _
        dbUtility.NullToString(_dr("FirstName")), _
        dbUtility.NullToZero(_dr("GenderTypeID")), _
        dbUtility.NullToString(_dr("HomePhone")), _
        dbUtility.NullToBool(_dr("IsMobile")), _
        dbUtility.NullToString(_dr("Languages")), _
        dbUtility.NullToString(_dr("LastName")), _
        dbUtility.NullToString(_dr("MiddleName")), _
        dbUtility.NullToString(_dr("Name")), _
        dbUtility.NullToString(_dr("OfficePhone")), _
        dbUtility.NullToZero(_dr("ReferenceID")), _
        dbUtility.NullToString(_dr("TaxNumber")), _
        dbUtility.NullToZero(_dr("VeteranTypeID")), _
        dbUtility.NullToZero(_dr("Wages")), _
        dbUtility.NullToString(_dr("Zip")))

      'add business object to return collection
      _rtn.Add(_biz)

    Next

    'Return object
    Return _rtn

  End Function

  ''' <summary>
  ''' Gets a collection of child Employees objects
  ''' </summary>
  ''' <remarks>
  ''' Type: GetChildren
  ''' </remarks>
  Public Function GetEmployees(ByVal biz As Common.Business.VeteranType) As List(Of Common.Business.Employee)

    Dim _sql As New Text.StringBuilder
    Dim _dt As DataTable
    Dim _dr As DataRow
    Dim _x As Integer

    'Build SQL
    _sql.Append("SELECT * FROM [Employees] ")
    _sql.Append(" WHERE ")
    _sql.Append(" [Employees].[VeteranTypeID]=" + biz.VeteranTypeID.ToString())

    'Execute SQL
    _dt = AccessDb.GetDataTable(_sql.ToString())

    'Create Return Object
    Dim _rtn As New List(Of Common.Business.Employee)

    'Loop through results
    For _x = 0 To _dt.Rows.Count - 1
      _dr = _dt.Rows(_x)

      'Variables to hold the primary key
      Dim _employeeID As Integer

      'Create new object
      Dim _biz As Common.Business.Employee

      'Load each of the primary keys so we can use the constructor
      _employeeID = dbUtility.NullToZero(_dr("EmployeeID"))

      'create business Employee object
      _biz = New Common.Business.Employee( _
        _employeeID, _
        dbUtility.NullToString(_dr("Address1")), _
        dbUtility.NullToString(_dr("Address2")), _
        dbUtility.NullToString(_dr("Address3")), _
        dbUtility.NullToDate(_dr("BirthDate")), _
        dbUtility.NullToZero(_dr("BonusPercent")), _
        dbUtility.NullToString(_dr("CellPhone")), _
        dbUtility.NullToZero(_dr("CityID")), _
        dbUtility.NullToZero(_dr("CodeID")), _
        dbUtility.NullToString(_dr("Comments")), _
        dbUtility.NullToDate(_dr("DateStamp")), _
        dbUtility.NullToString(_dr("Degrees")), _
        dbUtility.NullToZero(_dr("DepartmentID")), _
        dbUtility.NullToZero(_dr("DistrictID")), _
        dbUtility.NullToString(_dr("Email1")), _
        dbUtility.NullToString(_dr("Email2")), _
        dbUtility.NullToZero(_dr("Exemptions")), _
        dbUtility.NullToString(_dr("FaxPhone")), _
        dbUtility.NullToString(_dr("FirstName")), _
        dbUtility.NullToZero(_dr("GenderTypeID")), _
        dbUtility.NullToDate(_dr("HireDate")), _
        dbUtility.NullToString(_dr("HomePhone")), _
        dbUtility.NullToBool(_dr("IsHourly")), _
        dbUtility.NullToBool(_dr("IsRehirable")), _
        dbUtility.NullToZero(_dr("LaborerID")), _
        dbUtility.NullToString(_dr("Languages")), _
        dbUtility.NullToString(_dr("LastName")), _
        dbUtility.NullToZero(_dr("LocationID")), _
        dbUtility.NullToString(_dr("MiddleName")), _
        dbUtility.NullToZero(_dr("MobilityTypeID")), _
        dbUtility.NullToString(_dr("Name")), _
        dbUtility.NullToString(_dr("Number")), _
        dbUtility.NullToString(_dr("OfficePhone")), _
        dbUtility.NullToZero(_dr("PlanID")), _
        dbUtility.NullToDate(_dr("PositionDate")), _
        dbUtility.NullToZero(_dr("PositionID")), _
        dbUtility.NullToZero(_dr("ReferenceID")), _
        dbUtility.NullToDate(_dr("ReviewDate")), _
        dbUtility.NullToZero(_dr("Salary")), _
        dbUtility.NullToDate(_dr("SeparationDate")), _
        dbUtility.NullToZero(_dr("StatusID")), _
        dbUtility.NullToZero(_dr("SupervisorEmployeeID")), _
        dbUtility.NullToString(_dr("TaxNumber")), _
        dbUtility.NullToZero(_dr("VeteranTypeID")), _
        dbUtility.NullToZero(_dr("W4StatusID")), _
        dbUtility.NullToString(_dr("ZipCode")))

      'add business object to return collection
      _rtn.Add(_biz)

    Next

    'Return object
    Return _rtn

  End Function

  ''' <summary>
  ''' Returns a count of the table
  ''' </summary>
  ''' <remarks>
  ''' Type: Count
  ''' </remarks>
  Public Function Count() As Integer

    Dim _dt As DataTable
    Dim _sql As New Text.StringBuilder

    'Build SQL
    _sql.Append("SELECT * FROM [VeteranTypes]")

    'Execute SQL
    _dt = AccessDb.GetDataTable(_sql.ToString())

    'Return the total number of rows
    Return _dt.Rows.Count

  End Function

End Class
End Namespace
