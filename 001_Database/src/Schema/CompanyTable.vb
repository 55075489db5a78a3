' Defines a typed ADO.NET DataTable of company records. The parameterless constructor runs
' InitClass, which builds 34 columns with captions and defaults, records each one in a private
' field and makes CompanyID the primary key. The table creates its rows as CompanyRow through
' NewRowFromBuilder, which is why the casts in Item, FindByPrimaryKey and the add methods hold.
' Clone builds a new instance through CreateInstance and then calls InitVars to point the fields
' at the clone's own columns by name. The positional ItemArray in the long AddCompanyRow overload
' depends on the column order that InitClass sets.
Namespace Schema

#Region " CompanyTable "
''' <summary>
''' The debugger steps over the members of this class rather than into them, so breakpoints and
''' stepping land in the calling code instead.
''' </summary>
<System.Diagnostics.DebuggerStepThrough()> _
Public Class CompanyTable
    Inherits System.Data.DataTable
    Implements System.Collections.IEnumerable

    ''' <summary>
    ''' Each field holds the DataColumn of the same name. InitClass fills these fields when it
    ''' creates the columns, and InitVars fills them again by looking the names up, for example on a
    ''' clone.
    ''' </summary>
    Private m_DistrictIDColumn As System.Data.DataColumn
    Private m_EmailColumn As System.Data.DataColumn
    Private m_EmployeesSetupColumn As System.Data.DataColumn
    Private m_FaxNumberColumn As System.Data.DataColumn
    Private m_FirstDayOfWeekDayIDColumn As System.Data.DataColumn
    Private m_FirstValidPostingDateColumn As System.Data.DataColumn
    Private m_LastBackedUpDateTimeColumn As System.Data.DataColumn
    Private m_LegalNameColumn As System.Data.DataColumn
    Private m_LogoColumn As System.Data.DataColumn
    Private m_NameColumn As System.Data.DataColumn
    Private m_NumberColumn As System.Data.DataColumn
    Private m_PhoneNumberColumn As System.Data.DataColumn
    Private m_PositionsSetupColumn As System.Data.DataColumn
    Private m_PrintZeroLinesColumn As System.Data.DataColumn
    Private m_RestoredByUserIDColumn As System.Data.DataColumn
    Private m_RestoredDateTimeColumn As System.Data.DataColumn
    Private m_SharedDirectoryColumn As System.Data.DataColumn
    Private m_StartDateTimeColumn As System.Data.DataColumn
    Private m_TaxNumberColumn As System.Data.DataColumn
    Private m_TemplateDirectoryColumn As System.Data.DataColumn
    Private m_UseChangeLogColumn As System.Data.DataColumn
    Private m_WebsiteColumn As System.Data.DataColumn
    Private m_ZipCodeColumn As System.Data.DataColumn
    Private m_CompanyIDColumn As System.Data.DataColumn
    Private m_AccountsSetupColumn As System.Data.DataColumn
    Private m_Address1Column As System.Data.DataColumn
    Private m_Address2Column As System.Data.DataColumn
    Private m_AllowRemindersColumn As System.Data.DataColumn
    Private m_CityIDColumn As System.Data.DataColumn
    Private m_CompanySetupColumn As System.Data.DataColumn
    Private m_CountyIDColumn As System.Data.DataColumn
    Private m_CustomersSetupColumn As System.Data.DataColumn
    Private m_DateStampColumn As System.Data.DataColumn
    Private m_DepartmentsSetupColumn As System.Data.DataColumn

    Friend Sub New()
        ' The table takes the fixed name "CompanyTable", and InitClass then builds the full schema
        ' before any row can be created.
        MyBase.New("CompanyTable")
        InitClass()
    End Sub

    ''' <summary>
    ''' Copies table-level settings from an existing table but creates no columns and does not call
    ''' InitVars, so the column fields stay Nothing until the caller adds columns and calls
    ''' InitVars. The table passed in must belong to a DataSet, because its DataSet's properties are
    ''' read here.
    ''' </summary>
    Friend Sub New(ByVal table As System.Data.DataTable)
        MyBase.New(table.TableName)

        ' The case-sensitivity, locale and namespace settings are copied only when the source
        ' table overrides its DataSet's value; otherwise this table keeps its own default for that
        ' setting.
        If table.CaseSensitive <> table.DataSet.CaseSensitive Then
            Me.CaseSensitive = table.CaseSensitive
        End If

        ' The locales are compared by their culture names, so two CultureInfo objects for the same
        ' culture count as equal and nothing is copied.
        If table.Locale.ToString <> table.DataSet.Locale.ToString Then
            Me.Locale = table.Locale
        End If

        If table.Namespace <> table.DataSet.Namespace Then
            Me.Namespace = table.Namespace
        End If

        ' These three settings have no DataSet-level counterpart, so they are copied
        ' unconditionally.
        Me.Prefix = table.Prefix
        Me.MinimumCapacity = table.MinimumCapacity
        Me.DisplayExpression = table.DisplayExpression
    End Sub

    ''' <summary>
    ''' This property is hidden from designer property grids and simply reports how many rows the
    ''' table holds, including rows in the Deleted state that are still in the collection.
    ''' </summary>
    <System.ComponentModel.Browsable(False)> _
    Public ReadOnly Property Count() As Integer
        Get
            Return Me.Rows.Count
        End Get
    End Property

    ''' <summary>
    ''' The cast is valid because NewRowFromBuilder makes every row a CompanyRow. An index outside 0
    ''' to Count - 1 raises the row collection's IndexOutOfRangeException.
    ''' </summary>
    Public Default ReadOnly Property Item(ByVal index As Integer) As CompanyRow
        Get
            Return CType(Rows(index), CompanyRow)
        End Get
    End Property

    ''' <summary>
    ''' These Friend properties return the column objects captured by InitClass or InitVars, so code
    ''' in the same assembly can read row values by column without repeating column names.
    ''' </summary>
    Friend ReadOnly Property DistrictIDColumn() As System.Data.DataColumn
        Get
            Return m_DistrictIDColumn
        End Get
    End Property

    Friend ReadOnly Property EmailColumn() As System.Data.DataColumn
        Get
            Return m_EmailColumn
        End Get
    End Property

    Friend ReadOnly Property EmployeesSetupColumn() As System.Data.DataColumn
        Get
            Return m_EmployeesSetupColumn
        End Get
    End Property

    Friend ReadOnly Property FaxNumberColumn() As System.Data.DataColumn
        Get
            Return m_FaxNumberColumn
        End Get
    End Property

    Friend ReadOnly Property FirstDayOfWeekDayIDColumn() As System.Data.DataColumn
        Get
            Return m_FirstDayOfWeekDayIDColumn
        End Get
    End Property

    Friend ReadOnly Property FirstValidPostingDateColumn() As System.Data.DataColumn
        Get
            Return m_FirstValidPostingDateColumn
        End Get
    End Property

    Friend ReadOnly Property LastBackedUpDateTimeColumn() As System.Data.DataColumn
        Get
            Return m_LastBackedUpDateTimeColumn
        End Get
    End Property

    Friend ReadOnly Property LegalNameColumn() As System.Data.DataColumn
        Get
            Return m_LegalNameColumn
        End Get
    End Property

    Friend ReadOnly Property LogoColumn() As System.Data.DataColumn
        Get
            Return m_LogoColumn
        End Get
    End Property

    Friend ReadOnly Property NameColumn() As System.Data.DataColumn
        Get
            Return m_NameColumn
        End Get
    End Property

    Friend ReadOnly Property NumberColumn() As System.Data.DataColumn
        Get
            Return m_NumberColumn
        End Get
    End Property

    Friend ReadOnly Property PhoneNumberColumn() As System.Data.DataColumn
        Get
            Return m_PhoneNumberColumn
        End Get
    End Property

    Friend ReadOnly Property PositionsSetupColumn() As System.Data.DataColumn
        Get
            Return m_PositionsSetupColumn
        End Get
    End Property

    Friend ReadOnly Property PrintZeroLinesColumn() As System.Data.DataColumn
        Get
            Return m_PrintZeroLinesColumn
        End Get
    End Property

    Friend ReadOnly Property RestoredByUserIDColumn() As System.Data.DataColumn
        Get
            Return m_RestoredByUserIDColumn
        End Get
    End Property

    Friend ReadOnly Property RestoredDateTimeColumn() As System.Data.DataColumn
        Get
            Return m_RestoredDateTimeColumn
        End Get
    End Property

    Friend ReadOnly Property SharedDirectoryColumn() As System.Data.DataColumn
        Get
            Return m_SharedDirectoryColumn
        End Get
    End Property

    Friend ReadOnly Property StartDateTimeColumn() As System.Data.DataColumn
        Get
            Return m_StartDateTimeColumn
        End Get
    End Property

    Friend ReadOnly Property TaxNumberColumn() As System.Data.DataColumn
        Get
            Return m_TaxNumberColumn
        End Get
    End Property

    Friend ReadOnly Property TemplateDirectoryColumn() As System.Data.DataColumn
        Get
            Return m_TemplateDirectoryColumn
        End Get
    End Property

    Friend ReadOnly Property UseChangeLogColumn() As System.Data.DataColumn
        Get
            Return m_UseChangeLogColumn
        End Get
    End Property

    Friend ReadOnly Property WebsiteColumn() As System.Data.DataColumn
        Get
            Return m_WebsiteColumn
        End Get
    End Property

    Friend ReadOnly Property ZipCodeColumn() As System.Data.DataColumn
        Get
            Return m_ZipCodeColumn
        End Get
    End Property

    Friend ReadOnly Property CompanyIDColumn() As System.Data.DataColumn
        Get
            Return m_CompanyIDColumn
        End Get
    End Property

    Friend ReadOnly Property AccountsSetupColumn() As System.Data.DataColumn
        Get
            Return m_AccountsSetupColumn
        End Get
    End Property

    Friend ReadOnly Property Address1Column() As System.Data.DataColumn
        Get
            Return m_Address1Column
        End Get
    End Property

    Friend ReadOnly Property Address2Column() As System.Data.DataColumn
        Get
            Return m_Address2Column
        End Get
    End Property

    Friend ReadOnly Property AllowRemindersColumn() As System.Data.DataColumn
        Get
            Return m_AllowRemindersColumn
        End Get
    End Property

    Friend ReadOnly Property CityIDColumn() As System.Data.DataColumn
        Get
            Return m_CityIDColumn
        End Get
    End Property

    Friend ReadOnly Property CompanySetupColumn() As System.Data.DataColumn
        Get
            Return m_CompanySetupColumn
        End Get
    End Property

    Friend ReadOnly Property CountyIDColumn() As System.Data.DataColumn
        Get
            Return m_CountyIDColumn
        End Get
    End Property

    Friend ReadOnly Property CustomersSetupColumn() As System.Data.DataColumn
        Get
            Return m_CustomersSetupColumn
        End Get
    End Property

    Friend ReadOnly Property DateStampColumn() As System.Data.DataColumn
        Get
            Return m_DateStampColumn
        End Get
    End Property

    Friend ReadOnly Property DepartmentsSetupColumn() As System.Data.DataColumn
        Get
            Return m_DepartmentsSetupColumn
        End Get
    End Property

    ''' <summary>
    ''' The row should come from NewCompanyRow on this same table. Adding a row that already belongs
    ''' to another table, or whose CompanyID duplicates an existing row's, throws from Rows.Add.
    ''' </summary>
    Public Sub AddCompanyRow(ByVal row As CompanyRow)
        Rows.Add(row)
    End Sub

    Public Function FindByPrimaryKey(ByVal CompanyID As Integer) As CompanyRow
        ' InitClass sets CompanyID as the table's PrimaryKey, so the result is Nothing when no row
        ' matches.
        Return CType(Rows.Find(New Object() {CompanyID}), CompanyRow)
    End Function

    ''' <summary>
    ''' Enumerates the row collection directly, so a For Each over the table yields CompanyRow
    ''' objects typed as Object.
    ''' </summary>
    Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
        Return Me.Rows.GetEnumerator()
    End Function

    Public Overrides Function Clone() As System.Data.DataTable
        ' The base Clone copies only the schema, not the rows, into an instance obtained from
        ' CreateInstance.
        Dim dt As CompanyTable = CType(MyBase.Clone(), CompanyTable)

        ' The clone's columns are distinct objects from this table's columns, so its fields are
        ' rebound by name. Without this step, the clone's typed column properties would not refer
        ' to columns in the clone.
        dt.InitVars()

        Return dt
    End Function

    ''' <summary>
    ''' The base class calls this wherever it needs a new, empty table of the same type, for example
    ''' in Clone, so the result is a CompanyTable rather than a plain DataTable.
    ''' </summary>
    Protected Overrides Function CreateInstance() As System.Data.DataTable
        Return New CompanyTable()
    End Function

    ''' <summary>
    ''' Looks up each column by its exact name. A name that is missing from the Columns collection
    ''' leaves the matching field Nothing instead of raising an error, so a renamed column must be
    ''' renamed here and in InitClass together.
    ''' </summary>
    Friend Sub InitVars()
        m_DistrictIDColumn = MyBase.Columns("DistrictID")
        m_EmailColumn = MyBase.Columns("Email")
        m_EmployeesSetupColumn = MyBase.Columns("EmployeesSetup")
        m_FaxNumberColumn = MyBase.Columns("FaxNumber")
        m_FirstDayOfWeekDayIDColumn = MyBase.Columns("FirstDayOfWeekDayID")
        m_FirstValidPostingDateColumn = MyBase.Columns("FirstValidPostingDate")
        m_LastBackedUpDateTimeColumn = MyBase.Columns("LastBackedUpDateTime")
        m_LegalNameColumn = MyBase.Columns("LegalName")
        m_LogoColumn = MyBase.Columns("Logo")
        m_NameColumn = MyBase.Columns("Name")
        m_NumberColumn = MyBase.Columns("Number")
        m_PhoneNumberColumn = MyBase.Columns("PhoneNumber")
        m_PositionsSetupColumn = MyBase.Columns("PositionsSetup")
        m_PrintZeroLinesColumn = MyBase.Columns("PrintZeroLines")
        m_RestoredByUserIDColumn = MyBase.Columns("RestoredByUserID")
        m_RestoredDateTimeColumn = MyBase.Columns("RestoredDateTime")
        m_SharedDirectoryColumn = MyBase.Columns("SharedDirectory")
        m_StartDateTimeColumn = MyBase.Columns("StartDateTime")
        m_TaxNumberColumn = MyBase.Columns("TaxNumber")
        m_TemplateDirectoryColumn = MyBase.Columns("TemplateDirectory")
        m_UseChangeLogColumn = MyBase.Columns("UseChangeLog")
        m_WebsiteColumn = MyBase.Columns("Website")
        m_ZipCodeColumn = MyBase.Columns("ZipCode")
        m_CompanyIDColumn = MyBase.Columns("CompanyID")
        m_AccountsSetupColumn = MyBase.Columns("AccountsSetup")
        m_Address1Column = MyBase.Columns("Address1")
        m_Address2Column = MyBase.Columns("Address2")
        m_AllowRemindersColumn = MyBase.Columns("AllowReminders")
        m_CityIDColumn = MyBase.Columns("CityID")
        m_CompanySetupColumn = MyBase.Columns("CompanySetup")
        m_CountyIDColumn = MyBase.Columns("CountyID")
        m_CustomersSetupColumn = MyBase.Columns("CustomersSetup")
        m_DateStampColumn = MyBase.Columns("DateStamp")
        m_DepartmentsSetupColumn = MyBase.Columns("DepartmentsSetup")
    End Sub

    ''' <summary>
    ''' The order of the Columns.Add calls fixes each column's ordinal, from DistrictID at 0 to
    ''' DepartmentsSetup at 33, with CompanyID at 23. The positional ItemArray in AddCompanyRow
    ''' relies on exactly this order.
    ''' </summary>
    Private Sub InitClass()
        ' Each column is created as an element-mapped column with no expression, is added to the
        ' table, and then receives a caption for display and a default value. NewRow applies that
        ' default to any value the caller does not set.
        m_DistrictIDColumn = New System.Data.DataColumn("DistrictID", GetType(System.Int32), Nothing, System.Data.MappingType.Element)
        MyBase.Columns.Add(m_DistrictIDColumn)
        m_DistrictIDColumn.AllowDBNull = True
        m_DistrictIDColumn.Caption = "District"
        ' Every Int32 ID column defaults to 0 rather than DBNull, so a new row reads 0 for any ID
        ' it was not given.
        m_DistrictIDColumn.DefaultValue = 0

        m_EmailColumn = New System.Data.DataColumn("Email", GetType(System.String), Nothing, System.Data.MappingType.Element)
        MyBase.Columns.Add(m_EmailColumn)
        m_EmailColumn.AllowDBNull = True
        m_EmailColumn.Caption = "Email"
        ' The String columns default to String.Empty, so an unset text value reads as an empty
        ' string instead of DBNull.
        m_EmailColumn.DefaultValue = String.Empty

        m_EmployeesSetupColumn = New System.Data.DataColumn("EmployeesSetup", GetType(System.Boolean), Nothing, System.Data.MappingType.Element)
        MyBase.Columns.Add(m_EmployeesSetupColumn)
        m_EmployeesSetupColumn.AllowDBNull = True
        m_EmployeesSetupColumn.Caption = "Employees Setup"
        ' The Boolean.FalseString text is assigned to a Boolean column, so a row left unset holds
        ' False.
        m_EmployeesSetupColumn.DefaultValue = Boolean.FalseString

        m_FaxNumberColumn = New System.Data.DataColumn("FaxNumber", GetType(System.String), Nothing, System.Data.MappingType.Element)
        MyBase.Columns.Add(m_FaxNumberColumn)
        m_FaxNumberColumn.AllowDBNull = True
        m_FaxNumberColumn.Caption = "Fax Number"
        m_FaxNumberColumn.DefaultValue = String.Empty

        m_FirstDayOfWeekDayIDColumn = New System.Data.DataColumn("FirstDayOfWeekDayID", GetType(System.Int32), Nothing, System.Data.MappingType.Element)
        MyBase.Columns.Add(m_FirstDayOfWeekDayIDColumn)
        m_FirstDayOfWeekDayIDColumn.AllowDBNull = True
        m_FirstDayOfWeekDayIDColumn.Caption = "First Day Of Week Day"
        m_FirstDayOfWeekDayIDColumn.DefaultValue = 0

        m_FirstValidPostingDateColumn = New System.Data.DataColumn("FirstValidPostingDate", GetType(System.DateTime), Nothing, System.Data.MappingType.Element)
        MyBase.Columns.Add(m_FirstValidPostingDateColumn)
        m_FirstValidPostingDateColumn.AllowDBNull = True
        m_FirstValidPostingDateColumn.Caption = "First Valid Posting Date"
        ' DateTime.Now is evaluated once, here in InitClass, so every later row gets the table's
        ' creation time in this column. Only DateStamp has its default refreshed, in
        ' NewCompanyRow.
        m_FirstValidPostingDateColumn.DefaultValue = DateTime.Now

        m_LastBackedUpDateTimeColumn = New System.Data.DataColumn("LastBackedUpDateTime", GetType(System.DateTime), Nothing, System.Data.MappingType.Element)
        MyBase.Columns.Add(m_LastBackedUpDateTimeColumn)
        m_LastBackedUpDateTimeColumn.AllowDBNull = True
        m_LastBackedUpDateTimeColumn.Caption = "Last Backed Up Date Time"
        m_LastBackedUpDateTimeColumn.DefaultValue = DateTime.Now

        m_LegalNameColumn = New System.Data.DataColumn("LegalName", GetType(System.String), Nothing, System.Data.MappingType.Element)
        MyBase.Columns.Add(m_LegalNameColumn)
        m_LegalNameColumn.AllowDBNull = True
        m_LegalNameColumn.Caption = "Legal Name"
        m_LegalNameColumn.DefaultValue = String.Empty

        m_LogoColumn = New System.Data.DataColumn("Logo", GetType(System.String), Nothing, System.Data.MappingType.Element)
        MyBase.Columns.Add(m_LogoColumn)
        m_LogoColumn.AllowDBNull = True
        m_LogoColumn.Caption = "Logo"
        m_LogoColumn.DefaultValue = String.Empty

        m_NameColumn = New System.Data.DataColumn("Name", GetType(System.String), Nothing, System.Data.MappingType.Element)
        MyBase.Columns.Add(m_NameColumn)
        m_NameColumn.AllowDBNull = True
        m_NameColumn.Caption = "Name"
        m_NameColumn.DefaultValue = String.Empty

        m_NumberColumn = New System.Data.DataColumn("Number", GetType(System.String), Nothing, System.Data.MappingType.Element)
        MyBase.Columns.Add(m_NumberColumn)
        m_NumberColumn.AllowDBNull = True
        m_NumberColumn.Caption = "Number"
        m_NumberColumn.DefaultValue = String.Empty

        m_PhoneNumberColumn = New System.Data.DataColumn("PhoneNumber", GetType(System.String), Nothing, System.Data.MappingType.Element)
        MyBase.Columns.Add(m_PhoneNumberColumn)
        m_PhoneNumberColumn.AllowDBNull = True
        m_PhoneNumberColumn.Caption = "Phone Number"
        m_PhoneNumberColumn.DefaultValue = String.Empty

        m_PositionsSetupColumn = New System.Data.DataColumn("PositionsSetup", GetType(System.Boolean), Nothing, System.Data.MappingType.Element)
        MyBase.Columns.Add(m_PositionsSetupColumn)
        m_PositionsSetupColumn.AllowDBNull = True
        m_PositionsSetupColumn.Caption = "Positions Setup"
        m_PositionsSetupColumn.DefaultValue = Boolean.FalseString

        m_PrintZeroLinesColumn = New System.Data.DataColumn("PrintZeroLines", GetType(System.Boolean), Nothing, System.Data.MappingType.Element)
        MyBase.Columns.Add(m_PrintZeroLinesColumn)
        m_PrintZeroLinesColumn.AllowDBNull = True
        m_PrintZeroLinesColumn.Caption = "Print Zero Lines"
        m_PrintZeroLinesColumn.DefaultValue = Boolean.FalseString

        m_RestoredByUserIDColumn = New System.Data.DataColumn("RestoredByUserID", GetType(System.Int32), Nothing, System.Data.MappingType.Element)
        MyBase.Columns.Add(m_RestoredByUserIDColumn)
        m_RestoredByUserIDColumn.AllowDBNull = True
        m_RestoredByUserIDColumn.Caption = "Restored By User"
        m_RestoredByUserIDColumn.DefaultValue = 0

        m_RestoredDateTimeColumn = New System.Data.DataColumn("RestoredDateTime", GetType(System.DateTime), Nothing, System.Data.MappingType.Element)
        MyBase.Columns.Add(m_RestoredDateTimeColumn)
        m_RestoredDateTimeColumn.AllowDBNull = True
        m_RestoredDateTimeColumn.Caption = "Restored Date Time"
        m_RestoredDateTimeColumn.DefaultValue = DateTime.Now

        m_SharedDirectoryColumn = New System.Data.DataColumn("SharedDirectory", GetType(System.String), Nothing, System.Data.MappingType.Element)
        MyBase.Columns.Add(m_SharedDirectoryColumn)
        m_SharedDirectoryColumn.AllowDBNull = True
        m_SharedDirectoryColumn.Caption = "Shared Directory"
        m_SharedDirectoryColumn.DefaultValue = String.Empty

        m_StartDateTimeColumn = New System.Data.DataColumn("StartDateTime", GetType(System.DateTime), Nothing, System.Data.MappingType.Element)
        MyBase.Columns.Add(m_StartDateTimeColumn)
        m_StartDateTimeColumn.AllowDBNull = True
        m_StartDateTimeColumn.Caption = "Start Date Time"
        m_StartDateTimeColumn.DefaultValue = DateTime.Now

        m_TaxNumberColumn = New System.Data.DataColumn("TaxNumber", GetType(System.String), Nothing, System.Data.MappingType.Element)
        MyBase.Columns.Add(m_TaxNumberColumn)
        m_TaxNumberColumn.AllowDBNull = True
        m_TaxNumberColumn.Caption = "Tax Number"
        m_TaxNumberColumn.DefaultValue = String.Empty

        m_TemplateDirectoryColumn = New System.Data.DataColumn("TemplateDirectory", GetType(System.String), Nothing, System.Data.MappingType.Element)
        MyBase.Columns.Add(m_TemplateDirectoryColumn)
        m_TemplateDirectoryColumn.AllowDBNull = True
        m_TemplateDirectoryColumn.Caption = "Template Directory"
        m_TemplateDirectoryColumn.DefaultValue = String.Empty

        m_UseChangeLogColumn = New System.Data.DataColumn("UseChangeLog", GetType(System.Boolean), Nothing, System.Data.MappingType.Element)
        MyBase.Columns.Add(m_UseChangeLogColumn)
        m_UseChangeLogColumn.AllowDBNull = True
        m_UseChangeLogColumn.Caption = "Use Change Log"
        m_UseChangeLogColumn.DefaultValue = Boolean.FalseString

        m_WebsiteColumn = New System.Data.DataColumn("Website", GetType(System.String), Nothing, System.Data.MappingType.Element)
        MyBase.Columns.Add(m_WebsiteColumn)
        m_WebsiteColumn.AllowDBNull = True
        m_WebsiteColumn.Caption = "Website"
        m_WebsiteColumn.DefaultValue = String.Empty

        m_ZipCodeColumn = New System.Data.DataColumn("ZipCode", GetType(System.String), Nothing, System.Data.MappingType.Element)
        MyBase.Columns.Add(m_ZipCodeColumn)
        m_ZipCodeColumn.AllowDBNull = True
        m_ZipCodeColumn.Caption = "Zip Code"
        m_ZipCodeColumn.DefaultValue = String.Empty

        ' CompanyID is the only column used as the primary key, and FindByPrimaryKey searches on
        ' it alone.
        m_CompanyIDColumn = New System.Data.DataColumn("CompanyID", GetType(System.Int32), Nothing, System.Data.MappingType.Element)
        MyBase.Columns.Add(m_CompanyIDColumn)
        m_CompanyIDColumn.AllowDBNull = True
        m_CompanyIDColumn.Caption = "Company"
        m_CompanyIDColumn.DefaultValue = 0
        ' The key can be set only after the column has been added to the table. Making CompanyID
        ' the key makes it unique and non-null, so if two rows both keep the default 0, adding the
        ' second one fails.
        MyBase.PrimaryKey = New System.Data.DataColumn() {m_CompanyIDColumn}

        m_AccountsSetupColumn = New System.Data.DataColumn("AccountsSetup", GetType(System.Boolean), Nothing, System.Data.MappingType.Element)
        MyBase.Columns.Add(m_AccountsSetupColumn)
        m_AccountsSetupColumn.AllowDBNull = True
        m_AccountsSetupColumn.Caption = "Accounts Setup"
        m_AccountsSetupColumn.DefaultValue = Boolean.FalseString

        m_Address1Column = New System.Data.DataColumn("Address1", GetType(System.String), Nothing, System.Data.MappingType.Element)
        MyBase.Columns.Add(m_Address1Column)
        m_Address1Column.AllowDBNull = True
        m_Address1Column.Caption = "Address1"
        m_Address1Column.DefaultValue = String.Empty

        m_Address2Column = New System.Data.DataColumn("Address2", GetType(System.String), Nothing, System.Data.MappingType.Element)
        MyBase.Columns.Add(m_Address2Column)
        m_Address2Column.AllowDBNull = True
        m_Address2Column.Caption = "Address2"
        m_Address2Column.DefaultValue = String.Empty

        m_AllowRemindersColumn = New System.Data.DataColumn("AllowReminders", GetType(System.Boolean), Nothing, System.Data.MappingType.Element)
        MyBase.Columns.Add(m_AllowRemindersColumn)
        m_AllowRemindersColumn.AllowDBNull = True
        m_AllowRemindersColumn.Caption = "Allow Reminders"
        m_AllowRemindersColumn.DefaultValue = Boolean.FalseString

        m_CityIDColumn = New System.Data.DataColumn("CityID", GetType(System.Int32), Nothing, System.Data.MappingType.Element)
        MyBase.Columns.Add(m_CityIDColumn)
        m_CityIDColumn.AllowDBNull = True
        m_CityIDColumn.Caption = "City"
        m_CityIDColumn.DefaultValue = 0

        m_CompanySetupColumn = New System.Data.DataColumn("CompanySetup", GetType(System.Boolean), Nothing, System.Data.MappingType.Element)
        MyBase.Columns.Add(m_CompanySetupColumn)
        m_CompanySetupColumn.AllowDBNull = True
        m_CompanySetupColumn.Caption = "Company Setup"
        m_CompanySetupColumn.DefaultValue = Boolean.FalseString

        m_CountyIDColumn = New System.Data.DataColumn("CountyID", GetType(System.Int32), Nothing, System.Data.MappingType.Element)
        MyBase.Columns.Add(m_CountyIDColumn)
        m_CountyIDColumn.AllowDBNull = True
        m_CountyIDColumn.Caption = "County"
        m_CountyIDColumn.DefaultValue = 0

        m_CustomersSetupColumn = New System.Data.DataColumn("CustomersSetup", GetType(System.Boolean), Nothing, System.Data.MappingType.Element)
        MyBase.Columns.Add(m_CustomersSetupColumn)
        m_CustomersSetupColumn.AllowDBNull = True
        m_CustomersSetupColumn.Caption = "Customers Setup"
        m_CustomersSetupColumn.DefaultValue = Boolean.FalseString

        m_DateStampColumn = New System.Data.DataColumn("DateStamp", GetType(System.DateTime), Nothing, System.Data.MappingType.Element)
        MyBase.Columns.Add(m_DateStampColumn)
        m_DateStampColumn.AllowDBNull = True
        m_DateStampColumn.Caption = "Date Stamp"
        ' This default is overwritten with the current time each time NewCompanyRow runs, so rows
        ' from that method are stamped when they are created, not when the table was built.
        m_DateStampColumn.DefaultValue = DateTime.Now

        m_DepartmentsSetupColumn = New System.Data.DataColumn("DepartmentsSetup", GetType(System.Boolean), Nothing, System.Data.MappingType.Element)
        MyBase.Columns.Add(m_DepartmentsSetupColumn)
        m_DepartmentsSetupColumn.AllowDBNull = True
        m_DepartmentsSetupColumn.Caption = "Departments Setup"
        m_DepartmentsSetupColumn.DefaultValue = Boolean.FalseString

    End Sub

    ''' <summary>
    ''' Returns a detached row with its defaults applied. It stays out of the table until it is
    ''' passed to AddCompanyRow.
    ''' </summary>
    Public Function NewCompanyRow() As CompanyRow
        ' Refreshing the default just before NewRow means this one new row picks up the current
        ' time; for example, a row made an hour after the table was built gets a DateStamp an hour
        ' later than the other DateTime defaults.
        m_DateStampColumn.DefaultValue = DateTime.Now
        Return CType(Me.NewRow, CompanyRow)
    End Function

    ''' <summary>
    ''' The base NewRow calls this for every new row, which makes every row in this table a
    ''' CompanyRow.
    ''' </summary>
    Protected Overrides Function NewRowFromBuilder(ByVal builder As System.Data.DataRowBuilder) As System.Data.DataRow
        Return New CompanyRow(builder)
    End Function

    ''' <summary>
    ''' The base class uses this type when it creates typed arrays of rows, so those arrays hold
    ''' CompanyRow rather than DataRow.
    ''' </summary>
    Protected Overrides Function GetRowType() As System.Type
        Return GetType(CompanyRow)
    End Function

    ''' <summary>
    ''' This override and the three after it only pass the call to the base class. Keeping the base
    ''' call is what raises the public RowChanged, RowChanging, RowDeleted and RowDeleting events,
    ''' so removing it would stop those handlers from running.
    ''' </summary>
    Protected Overrides Sub OnRowChanged(ByVal e As System.Data.DataRowChangeEventArgs)
        MyBase.OnRowChanged(e)
    End Sub

    Protected Overrides Sub OnRowChanging(ByVal e As System.Data.DataRowChangeEventArgs)
        MyBase.OnRowChanging(e)
    End Sub

    Protected Overrides Sub OnRowDeleted(ByVal e As System.Data.DataRowChangeEventArgs)
        MyBase.OnRowDeleted(e)
    End Sub

    Protected Overrides Sub OnRowDeleting(ByVal e As System.Data.DataRowChangeEventArgs)
        MyBase.OnRowDeleting(e)
    End Sub

    ''' <summary>
    ''' Rows.Remove drops the row from the collection outright, unlike marking it Deleted, so no
    ''' deleted row stays behind for a later save to act on.
    ''' </summary>
    Public Sub RemoveCompanyRow(ByVal row As CompanyRow)
        Rows.Remove(row)
    End Sub

    ''' <summary>
    ''' Builds, fills and adds a row in one call. Each parameter is placed into the column of the
    ''' same name by its position, not by name.
    ''' </summary>
    Public Function AddCompanyRow( _
                DistrictID As Integer, _
                Email As String, _
                EmployeesSetup As Boolean, _
                FaxNumber As String, _
                FirstDayOfWeekDayID As Integer, _
                FirstValidPostingDate As Date, _
                LastBackedUpDateTime As Date, _
                LegalName As String, _
                Logo As String, _
                Name As String, _
                Number As String, _
                PhoneNumber As String, _
                PositionsSetup As Boolean, _
                PrintZeroLines As Boolean, _
                RestoredByUserID As Integer, _
                RestoredDateTime As Date, _
                SharedDirectory As String, _
                StartDateTime As Date, _
                TaxNumber As String, _
                TemplateDirectory As String, _
                UseChangeLog As Boolean, _
                Website As String, _
                ZipCode As String, _
CompanyID As Integer, _
AccountsSetup As Boolean, _
Address1 As String, _
Address2 As String, _
AllowReminders As Boolean, _
CityID As Integer, _
CompanySetup As Boolean, _
CountyID As Integer, _
CustomersSetup As Boolean, _
DateStamp As Date, _
DepartmentsSetup As Boolean _
) As CompanyRow
        ' NewRow applies the column defaults first, but the full ItemArray that follows replaces
        ' all 34 values. Unlike NewCompanyRow, this path does not refresh the DateStamp default,
        ' so the value passed as DateStamp is the one stored.
        Dim rowCompanyRow As CompanyRow = CType(Me.NewRow, CompanyRow)
        ' The array order must match the column ordinals from InitClass. For example, CompanyID is
        ' the 24th element and lands at ordinal 23; swapping two same-typed parameters here would
        ' silently store each value in the other's column.
        rowCompanyRow.ItemArray = New Object() {DistrictID, Email, EmployeesSetup, FaxNumber, FirstDayOfWeekDayID, FirstValidPostingDate, LastBackedUpDateTime, LegalName, Logo, Name, Number, PhoneNumber, PositionsSetup, PrintZeroLines, RestoredByUserID, RestoredDateTime, SharedDirectory, StartDateTime, TaxNumber, TemplateDirectory, UseChangeLog, Website, ZipCode, CompanyID, AccountsSetup, Address1, Address2, AllowReminders, CityID, CompanySetup, CountyID, CustomersSetup, DateStamp, DepartmentsSetup}
        ' Adding the row enforces the CompanyID key. A second call with CompanyID 5, while a row
        ' with 5 is already present, throws, and that second row is not added.
        Rows.Add(rowCompanyRow)
        Return rowCompanyRow
    End Function

End Class
#End Region

End Namespace
