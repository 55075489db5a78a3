' Gives typed access to one record of a CompanyTable. Each property reads or writes a single cell
' by looking up the column object that the owning table exposes, then converts between the stored
' Object and the property's Integer, String, Boolean or Date type. A cell holding DBNull cannot be
' read through its property, so callers check the matching IsXColumnNull function first and call
' SetXColumnNull to clear a cell. Every member relies on the table reference captured once in the
' constructor.
Option Strict On
Option Explicit On

Namespace Schema
''' <summary>
''' The debugger steps over these accessors instead of into them, so stepping through calling code
''' moves straight past each property read or write.
''' </summary>
<System.Diagnostics.DebuggerStepThrough()> _
Public Class CompanyRow
    Inherits System.Data.DataRow

    ''' <summary>
    ''' Holds the owning table, already cast to its typed form, so every accessor can reach the
    ''' column objects without casting again. Only the constructor assigns it.
    ''' </summary>
    Private m_CompanyTable As CompanyTable

    ''' <summary>
    ''' Friend limits callers to the same assembly. The DataRowBuilder comes from the DataTable as
    ''' it builds a row, so rows of this type are made by their table and not constructed freely.
    ''' </summary>
    Friend Sub New(ByVal rb As System.Data.DataRowBuilder)
        MyBase.New(rb)
        ' Me.Table is set by the base constructor, so this line must come after MyBase.New. If the
        ' builder belongs to a table that is not a CompanyTable, CType throws InvalidCastException
        ' and no row is created.
        Me.m_CompanyTable = CType(Me.Table, CompanyTable)
    End Sub

    ''' <summary>
    ''' All Integer properties here follow one pattern. If the DistrictID cell holds a boxed 7, the
    ''' getter returns 7. If it holds DBNull, the conversion throws InvalidCastException instead of
    ''' returning 0.
    ''' </summary>
    Public Property DistrictID() As Integer
        Get
            ' The row indexer takes the DataColumn object itself, so the lookup does not depend on
            ' the column's name or its position in the table.
            Return CType(Me(Me.m_CompanyTable.DistrictIDColumn), Integer)
        End Get
        Set(ByVal value As Integer)
            ' The Integer is boxed and handed to the DataRow indexer. That indexer checks the
            ' value against the column and, for an attached row, records the change in RowState. A
            ' read-only column makes it throw.
            Me(Me.m_CompanyTable.DistrictIDColumn) = value
        End Set
    End Property

    ''' <summary>
    ''' A null String cell is stored as DBNull, not Nothing. CType from DBNull to String throws, so
    ''' reading a null Email fails unless IsEmailColumnNull is checked first.
    ''' </summary>
    Public Property Email() As String
        Get
            Return CType(Me(Me.m_CompanyTable.EmailColumn), String)
        End Get
        Set(ByVal value As String)
            Me(Me.m_CompanyTable.EmailColumn) = value
        End Set
    End Property

    ''' <summary>
    ''' The Boolean properties behave like the others: True or False round-trips unchanged, and a
    ''' DBNull cell throws on read. Nothing shown here ties one Setup flag to another, so each can
    ''' be set on its own.
    ''' </summary>
    Public Property EmployeesSetup() As Boolean
        Get
            Return CType(Me(Me.m_CompanyTable.EmployeesSetupColumn), Boolean)
        End Get
        Set(ByVal value As Boolean)
            Me(Me.m_CompanyTable.EmployeesSetupColumn) = value
        End Set
    End Property

    Public Property FaxNumber() As String
        Get
            Return CType(Me(Me.m_CompanyTable.FaxNumberColumn), String)
        End Get
        Set(ByVal value As String)
            Me(Me.m_CompanyTable.FaxNumberColumn) = value
        End Set
    End Property

    Public Property FirstDayOfWeekDayID() As Integer
        Get
            Return CType(Me(Me.m_CompanyTable.FirstDayOfWeekDayIDColumn), Integer)
        End Get
        Set(ByVal value As Integer)
            Me(Me.m_CompanyTable.FirstDayOfWeekDayIDColumn) = value
        End Set
    End Property

    ''' <summary>
    ''' Date cells have no fallback such as Date.MinValue. A DBNull posting date throws on read, so
    ''' code that allows an unset date must test IsFirstValidPostingDateColumnNull before using this
    ''' property.
    ''' </summary>
    Public Property FirstValidPostingDate() As Date
        Get
            Return CType(Me(Me.m_CompanyTable.FirstValidPostingDateColumn), Date)
        End Get
        Set(ByVal value As Date)
            Me(Me.m_CompanyTable.FirstValidPostingDateColumn) = value
        End Set
    End Property

    Public Property LastBackedUpDateTime() As Date
        Get
            Return CType(Me(Me.m_CompanyTable.LastBackedUpDateTimeColumn), Date)
        End Get
        Set(ByVal value As Date)
            Me(Me.m_CompanyTable.LastBackedUpDateTimeColumn) = value
        End Set
    End Property

    Public Property LegalName() As String
        Get
            Return CType(Me(Me.m_CompanyTable.LegalNameColumn), String)
        End Get
        Set(ByVal value As String)
            Me(Me.m_CompanyTable.LegalNameColumn) = value
        End Set
    End Property

    Public Property Logo() As String
        Get
            Return CType(Me(Me.m_CompanyTable.LogoColumn), String)
        End Get
        Set(ByVal value As String)
            Me(Me.m_CompanyTable.LogoColumn) = value
        End Set
    End Property

    Public Property Name() As String
        Get
            Return CType(Me(Me.m_CompanyTable.NameColumn), String)
        End Get
        Set(ByVal value As String)
            Me(Me.m_CompanyTable.NameColumn) = value
        End Set
    End Property

    Public Property Number() As String
        Get
            Return CType(Me(Me.m_CompanyTable.NumberColumn), String)
        End Get
        Set(ByVal value As String)
            Me(Me.m_CompanyTable.NumberColumn) = value
        End Set
    End Property

    Public Property PhoneNumber() As String
        Get
            Return CType(Me(Me.m_CompanyTable.PhoneNumberColumn), String)
        End Get
        Set(ByVal value As String)
            Me(Me.m_CompanyTable.PhoneNumberColumn) = value
        End Set
    End Property

    Public Property PositionsSetup() As Boolean
        Get
            Return CType(Me(Me.m_CompanyTable.PositionsSetupColumn), Boolean)
        End Get
        Set(ByVal value As Boolean)
            Me(Me.m_CompanyTable.PositionsSetupColumn) = value
        End Set
    End Property

    Public Property PrintZeroLines() As Boolean
        Get
            Return CType(Me(Me.m_CompanyTable.PrintZeroLinesColumn), Boolean)
        End Get
        Set(ByVal value As Boolean)
            Me(Me.m_CompanyTable.PrintZeroLinesColumn) = value
        End Set
    End Property

    Public Property RestoredByUserID() As Integer
        Get
            Return CType(Me(Me.m_CompanyTable.RestoredByUserIDColumn), Integer)
        End Get
        Set(ByVal value As Integer)
            Me(Me.m_CompanyTable.RestoredByUserIDColumn) = value
        End Set
    End Property

    Public Property RestoredDateTime() As Date
        Get
            Return CType(Me(Me.m_CompanyTable.RestoredDateTimeColumn), Date)
        End Get
        Set(ByVal value As Date)
            Me(Me.m_CompanyTable.RestoredDateTimeColumn) = value
        End Set
    End Property

    Public Property SharedDirectory() As String
        Get
            Return CType(Me(Me.m_CompanyTable.SharedDirectoryColumn), String)
        End Get
        Set(ByVal value As String)
            Me(Me.m_CompanyTable.SharedDirectoryColumn) = value
        End Set
    End Property

    Public Property StartDateTime() As Date
        Get
            Return CType(Me(Me.m_CompanyTable.StartDateTimeColumn), Date)
        End Get
        Set(ByVal value As Date)
            Me(Me.m_CompanyTable.StartDateTimeColumn) = value
        End Set
    End Property

    Public Property TaxNumber() As String
        Get
            Return CType(Me(Me.m_CompanyTable.TaxNumberColumn), String)
        End Get
        Set(ByVal value As String)
            Me(Me.m_CompanyTable.TaxNumberColumn) = value
        End Set
    End Property

    Public Property TemplateDirectory() As String
        Get
            Return CType(Me(Me.m_CompanyTable.TemplateDirectoryColumn), String)
        End Get
        Set(ByVal value As String)
            Me(Me.m_CompanyTable.TemplateDirectoryColumn) = value
        End Set
    End Property

    Public Property UseChangeLog() As Boolean
        Get
            Return CType(Me(Me.m_CompanyTable.UseChangeLogColumn), Boolean)
        End Get
        Set(ByVal value As Boolean)
            Me(Me.m_CompanyTable.UseChangeLogColumn) = value
        End Set
    End Property

    Public Property Website() As String
        Get
            Return CType(Me(Me.m_CompanyTable.WebsiteColumn), String)
        End Get
        Set(ByVal value As String)
            Me(Me.m_CompanyTable.WebsiteColumn) = value
        End Set
    End Property

    Public Property ZipCode() As String
        Get
            Return CType(Me(Me.m_CompanyTable.ZipCodeColumn), String)
        End Get
        Set(ByVal value As String)
            Me(Me.m_CompanyTable.ZipCodeColumn) = value
        End Set
    End Property

    ''' <summary>
    ''' CompanyID is declared after the other properties, but order does not matter here. Each
    ''' accessor goes through its own column object, so moving or adding columns in the table does
    ''' not shift which cell a property touches.
    ''' </summary>
    Public Property CompanyID() As Integer
        Get
            Return CType(Me(Me.m_CompanyTable.CompanyIDColumn), Integer)
        End Get
        Set(ByVal value As Integer)
            Me(Me.m_CompanyTable.CompanyIDColumn) = value
        End Set
    End Property

    Public Property AccountsSetup() As Boolean
        Get
            Return CType(Me(Me.m_CompanyTable.AccountsSetupColumn), Boolean)
        End Get
        Set(ByVal value As Boolean)
            Me(Me.m_CompanyTable.AccountsSetupColumn) = value
        End Set
    End Property

    Public Property Address1() As String
        Get
            Return CType(Me(Me.m_CompanyTable.Address1Column), String)
        End Get
        Set(ByVal value As String)
            Me(Me.m_CompanyTable.Address1Column) = value
        End Set
    End Property

    Public Property Address2() As String
        Get
            Return CType(Me(Me.m_CompanyTable.Address2Column), String)
        End Get
        Set(ByVal value As String)
            Me(Me.m_CompanyTable.Address2Column) = value
        End Set
    End Property

    Public Property AllowReminders() As Boolean
        Get
            Return CType(Me(Me.m_CompanyTable.AllowRemindersColumn), Boolean)
        End Get
        Set(ByVal value As Boolean)
            Me(Me.m_CompanyTable.AllowRemindersColumn) = value
        End Set
    End Property

    Public Property CityID() As Integer
        Get
            Return CType(Me(Me.m_CompanyTable.CityIDColumn), Integer)
        End Get
        Set(ByVal value As Integer)
            Me(Me.m_CompanyTable.CityIDColumn) = value
        End Set
    End Property

    Public Property CompanySetup() As Boolean
        Get
            Return CType(Me(Me.m_CompanyTable.CompanySetupColumn), Boolean)
        End Get
        Set(ByVal value As Boolean)
            Me(Me.m_CompanyTable.CompanySetupColumn) = value
        End Set
    End Property

    Public Property CountyID() As Integer
        Get
            Return CType(Me(Me.m_CompanyTable.CountyIDColumn), Integer)
        End Get
        Set(ByVal value As Integer)
            Me(Me.m_CompanyTable.CountyIDColumn) = value
        End Set
    End Property

    Public Property CustomersSetup() As Boolean
        Get
            Return CType(Me(Me.m_CompanyTable.CustomersSetupColumn), Boolean)
        End Get
        Set(ByVal value As Boolean)
            Me(Me.m_CompanyTable.CustomersSetupColumn) = value
        End Set
    End Property

    Public Property DateStamp() As Date
        Get
            Return CType(Me(Me.m_CompanyTable.DateStampColumn), Date)
        End Get
        Set(ByVal value As Date)
            Me(Me.m_CompanyTable.DateStampColumn) = value
        End Set
    End Property

    Public Property DepartmentsSetup() As Boolean
        Get
            Return CType(Me(Me.m_CompanyTable.DepartmentsSetupColumn), Boolean)
        End Get
        Set(ByVal value As Boolean)
            Me(Me.m_CompanyTable.DepartmentsSetupColumn) = value
        End Set
    End Property

    ''' <summary>
    ''' Each IsXColumnNull function is the guard for the property with the same stem. For example,
    ''' call IsDistrictIDColumnNull and read DistrictID only when it returns False.
    ''' </summary>
    Public Function IsDistrictIDColumnNull() As Boolean
        ' DataRow.IsNull returns True only when the cell holds DBNull. A stored 0, an empty string
        ' or False counts as a value and returns False.
        Return Me.IsNull(Me.m_CompanyTable.DistrictIDColumn)
    End Function

    Public Function IsEmailColumnNull() As Boolean
        Return Me.IsNull(Me.m_CompanyTable.EmailColumn)
    End Function

    Public Function IsEmployeesSetupColumnNull() As Boolean
        Return Me.IsNull(Me.m_CompanyTable.EmployeesSetupColumn)
    End Function

    Public Function IsFaxNumberColumnNull() As Boolean
        Return Me.IsNull(Me.m_CompanyTable.FaxNumberColumn)
    End Function

    Public Function IsFirstDayOfWeekDayIDColumnNull() As Boolean
        Return Me.IsNull(Me.m_CompanyTable.FirstDayOfWeekDayIDColumn)
    End Function

    Public Function IsFirstValidPostingDateColumnNull() As Boolean
        Return Me.IsNull(Me.m_CompanyTable.FirstValidPostingDateColumn)
    End Function

    Public Function IsLastBackedUpDateTimeColumnNull() As Boolean
        Return Me.IsNull(Me.m_CompanyTable.LastBackedUpDateTimeColumn)
    End Function

    Public Function IsLegalNameColumnNull() As Boolean
        Return Me.IsNull(Me.m_CompanyTable.LegalNameColumn)
    End Function

    Public Function IsLogoColumnNull() As Boolean
        Return Me.IsNull(Me.m_CompanyTable.LogoColumn)
    End Function

    Public Function IsNameColumnNull() As Boolean
        Return Me.IsNull(Me.m_CompanyTable.NameColumn)
    End Function

    Public Function IsNumberColumnNull() As Boolean
        Return Me.IsNull(Me.m_CompanyTable.NumberColumn)
    End Function

    Public Function IsPhoneNumberColumnNull() As Boolean
        Return Me.IsNull(Me.m_CompanyTable.PhoneNumberColumn)
    End Function

    Public Function IsPositionsSetupColumnNull() As Boolean
        Return Me.IsNull(Me.m_CompanyTable.PositionsSetupColumn)
    End Function

    Public Function IsPrintZeroLinesColumnNull() As Boolean
        Return Me.IsNull(Me.m_CompanyTable.PrintZeroLinesColumn)
    End Function

    Public Function IsRestoredByUserIDColumnNull() As Boolean
        Return Me.IsNull(Me.m_CompanyTable.RestoredByUserIDColumn)
    End Function

    Public Function IsRestoredDateTimeColumnNull() As Boolean
        Return Me.IsNull(Me.m_CompanyTable.RestoredDateTimeColumn)
    End Function

    Public Function IsSharedDirectoryColumnNull() As Boolean
        Return Me.IsNull(Me.m_CompanyTable.SharedDirectoryColumn)
    End Function

    Public Function IsStartDateTimeColumnNull() As Boolean
        Return Me.IsNull(Me.m_CompanyTable.StartDateTimeColumn)
    End Function

    Public Function IsTaxNumberColumnNull() As Boolean
        Return Me.IsNull(Me.m_CompanyTable.TaxNumberColumn)
    End Function

    Public Function IsTemplateDirectoryColumnNull() As Boolean
        Return Me.IsNull(Me.m_CompanyTable.TemplateDirectoryColumn)
    End Function

    Public Function IsUseChangeLogColumnNull() As Boolean
        Return Me.IsNull(Me.m_CompanyTable.UseChangeLogColumn)
    End Function

    Public Function IsWebsiteColumnNull() As Boolean
        Return Me.IsNull(Me.m_CompanyTable.WebsiteColumn)
    End Function

    Public Function IsZipCodeColumnNull() As Boolean
        Return Me.IsNull(Me.m_CompanyTable.ZipCodeColumn)
    End Function

    ''' <summary>
    ''' CompanyID gets the same null test as the other columns. A freshly built row can report True
    ''' here until a value is assigned.
    ''' </summary>
    Public Function IsCompanyIDColumnNull() As Boolean
        Return Me.IsNull(Me.m_CompanyTable.CompanyIDColumn)
    End Function

    Public Function IsAccountsSetupColumnNull() As Boolean
        Return Me.IsNull(Me.m_CompanyTable.AccountsSetupColumn)
    End Function

    Public Function IsAddress1ColumnNull() As Boolean
        Return Me.IsNull(Me.m_CompanyTable.Address1Column)
    End Function

    Public Function IsAddress2ColumnNull() As Boolean
        Return Me.IsNull(Me.m_CompanyTable.Address2Column)
    End Function

    Public Function IsAllowRemindersColumnNull() As Boolean
        Return Me.IsNull(Me.m_CompanyTable.AllowRemindersColumn)
    End Function

    Public Function IsCityIDColumnNull() As Boolean
        Return Me.IsNull(Me.m_CompanyTable.CityIDColumn)
    End Function

    Public Function IsCompanySetupColumnNull() As Boolean
        Return Me.IsNull(Me.m_CompanyTable.CompanySetupColumn)
    End Function

    Public Function IsCountyIDColumnNull() As Boolean
        Return Me.IsNull(Me.m_CompanyTable.CountyIDColumn)
    End Function

    Public Function IsCustomersSetupColumnNull() As Boolean
        Return Me.IsNull(Me.m_CompanyTable.CustomersSetupColumn)
    End Function

    Public Function IsDateStampColumnNull() As Boolean
        Return Me.IsNull(Me.m_CompanyTable.DateStampColumn)
    End Function

    Public Function IsDepartmentsSetupColumnNull() As Boolean
        Return Me.IsNull(Me.m_CompanyTable.DepartmentsSetupColumn)
    End Function

    ''' <summary>
    ''' Each SetXColumnNull stores DBNull, the only way to clear a cell through this class, because
    ''' the typed setters accept just real Integer, String, Boolean or Date values. A column that
    ''' disallows nulls makes DataRow throw here.
    ''' </summary>
    Public Sub SetDistrictIDColumnNull()
        ' System.Convert.DBNull is the same object as DBNull.Value, which is what IsNull tests
        ' for.
        Me(Me.m_CompanyTable.DistrictIDColumn) = System.Convert.DBNull
    End Sub

    Public Sub SetEmailColumnNull()
        Me(Me.m_CompanyTable.EmailColumn) = System.Convert.DBNull
    End Sub

    Public Sub SetEmployeesSetupColumnNull()
        Me(Me.m_CompanyTable.EmployeesSetupColumn) = System.Convert.DBNull
    End Sub

    Public Sub SetFaxNumberColumnNull()
        Me(Me.m_CompanyTable.FaxNumberColumn) = System.Convert.DBNull
    End Sub

    Public Sub SetFirstDayOfWeekDayIDColumnNull()
        Me(Me.m_CompanyTable.FirstDayOfWeekDayIDColumn) = System.Convert.DBNull
    End Sub

    Public Sub SetFirstValidPostingDateColumnNull()
        Me(Me.m_CompanyTable.FirstValidPostingDateColumn) = System.Convert.DBNull
    End Sub

    Public Sub SetLastBackedUpDateTimeColumnNull()
        Me(Me.m_CompanyTable.LastBackedUpDateTimeColumn) = System.Convert.DBNull
    End Sub

    Public Sub SetLegalNameColumnNull()
        Me(Me.m_CompanyTable.LegalNameColumn) = System.Convert.DBNull
    End Sub

    Public Sub SetLogoColumnNull()
        Me(Me.m_CompanyTable.LogoColumn) = System.Convert.DBNull
    End Sub

    Public Sub SetNameColumnNull()
        Me(Me.m_CompanyTable.NameColumn) = System.Convert.DBNull
    End Sub

    Public Sub SetNumberColumnNull()
        Me(Me.m_CompanyTable.NumberColumn) = System.Convert.DBNull
    End Sub

    Public Sub SetPhoneNumberColumnNull()
        Me(Me.m_CompanyTable.PhoneNumberColumn) = System.Convert.DBNull
    End Sub

    Public Sub SetPositionsSetupColumnNull()
        Me(Me.m_CompanyTable.PositionsSetupColumn) = System.Convert.DBNull
    End Sub

    Public Sub SetPrintZeroLinesColumnNull()
        Me(Me.m_CompanyTable.PrintZeroLinesColumn) = System.Convert.DBNull
    End Sub

    Public Sub SetRestoredByUserIDColumnNull()
        Me(Me.m_CompanyTable.RestoredByUserIDColumn) = System.Convert.DBNull
    End Sub

    Public Sub SetRestoredDateTimeColumnNull()
        Me(Me.m_CompanyTable.RestoredDateTimeColumn) = System.Convert.DBNull
    End Sub

    Public Sub SetSharedDirectoryColumnNull()
        Me(Me.m_CompanyTable.SharedDirectoryColumn) = System.Convert.DBNull
    End Sub

    Public Sub SetStartDateTimeColumnNull()
        Me(Me.m_CompanyTable.StartDateTimeColumn) = System.Convert.DBNull
    End Sub

    Public Sub SetTaxNumberColumnNull()
        Me(Me.m_CompanyTable.TaxNumberColumn) = System.Convert.DBNull
    End Sub

    Public Sub SetTemplateDirectoryColumnNull()
        Me(Me.m_CompanyTable.TemplateDirectoryColumn) = System.Convert.DBNull
    End Sub

    Public Sub SetUseChangeLogColumnNull()
        Me(Me.m_CompanyTable.UseChangeLogColumn) = System.Convert.DBNull
    End Sub

    Public Sub SetWebsiteColumnNull()
        Me(Me.m_CompanyTable.WebsiteColumn) = System.Convert.DBNull
    End Sub

    Public Sub SetZipCodeColumnNull()
        Me(Me.m_CompanyTable.ZipCodeColumn) = System.Convert.DBNull
    End Sub

    ''' <summary>
    ''' Clearing CompanyID follows the same rule. Afterwards IsCompanyIDColumnNull returns True and
    ''' the CompanyID getter throws until a new Integer is assigned.
    ''' </summary>
    Public Sub SetCompanyIDColumnNull()
        Me(Me.m_CompanyTable.CompanyIDColumn) = System.Convert.DBNull
    End Sub

    Public Sub SetAccountsSetupColumnNull()
        Me(Me.m_CompanyTable.AccountsSetupColumn) = System.Convert.DBNull
    End Sub

    Public Sub SetAddress1ColumnNull()
        Me(Me.m_CompanyTable.Address1Column) = System.Convert.DBNull
    End Sub

    Public Sub SetAddress2ColumnNull()
        Me(Me.m_CompanyTable.Address2Column) = System.Convert.DBNull
    End Sub

    Public Sub SetAllowRemindersColumnNull()
        Me(Me.m_CompanyTable.AllowRemindersColumn) = System.Convert.DBNull
    End Sub

    Public Sub SetCityIDColumnNull()
        Me(Me.m_CompanyTable.CityIDColumn) = System.Convert.DBNull
    End Sub

    Public Sub SetCompanySetupColumnNull()
        Me(Me.m_CompanyTable.CompanySetupColumn) = System.Convert.DBNull
    End Sub

    Public Sub SetCountyIDColumnNull()
        Me(Me.m_CompanyTable.CountyIDColumn) = System.Convert.DBNull
    End Sub

    Public Sub SetCustomersSetupColumnNull()
        Me(Me.m_CompanyTable.CustomersSetupColumn) = System.Convert.DBNull
    End Sub

    Public Sub SetDateStampColumnNull()
        Me(Me.m_CompanyTable.DateStampColumn) = System.Convert.DBNull
    End Sub

    Public Sub SetDepartmentsSetupColumnNull()
        ' Trace: after this call, IsDepartmentsSetupColumnNull returns True and reading
        ' DepartmentsSetup throws InvalidCastException. Assigning False through the property makes
        ' the check return False again.
        Me(Me.m_CompanyTable.DepartmentsSetupColumn) = System.Convert.DBNull
    End Sub
End Class
End Namespace
