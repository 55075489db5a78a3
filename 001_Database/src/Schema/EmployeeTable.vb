' Defines a typed DataTable for employee records that builds its own 46 columns, keyed on
' EmployeeID, and offers typed row access, lookup, add and remove helpers. A new table runs
' InitClass, which creates each column, stores it in a matching field and sets its caption and
' default. InitVars later rebinds those same fields by column name when the base class hands back
' a cloned copy. Rows come from NewRow or NewEmployeeRow. The base class routes both to
' NewRowFromBuilder, so every row is an EmployeeRow, and one of the AddEmployeeRow overloads then
' attaches it. The positional AddEmployeeRow depends on the column order that InitClass sets up.
Namespace Schema

'''<summary>
'''Represents strongly named DataTable class.
'''</summary>
<System.Diagnostics.DebuggerStepThrough()> _
Public Class EmployeeTable
    Inherits DataTable
    Implements System.Collections.IEnumerable

#Region "MemberVars"
    ''' <summary>
    ''' Cached column objects, one per employee column. The typed accessors below return them, so
    ''' callers avoid lookups by string name. InitClass fills them on construction and InitVars
    ''' refreshes them by name after cloning. Until one of these runs they are Nothing.
    ''' DebuggerStepThrough on the class makes the debugger step over all of these members.
    ''' </summary>
    Private m_EmployeeIDColumn As DataColumn
    Private m_Address1Column As DataColumn
    Private m_Address2Column As DataColumn
    Private m_Address3Column As DataColumn
    Private m_BirthDateColumn As DataColumn
    Private m_BonusPercentColumn As DataColumn
    Private m_CellPhoneColumn As DataColumn
    Private m_CityIDColumn As DataColumn
    Private m_CodeIDColumn As DataColumn
    Private m_CommentsColumn As DataColumn
    Private m_DateStampColumn As DataColumn
    Private m_DegreesColumn As DataColumn
    Private m_DepartmentIDColumn As DataColumn
    Private m_DistrictIDColumn As DataColumn
    Private m_Email1Column As DataColumn
    Private m_Email2Column As DataColumn
    Private m_ExemptionsColumn As DataColumn
    Private m_FaxPhoneColumn As DataColumn
    Private m_FirstNameColumn As DataColumn
    Private m_GenderTypeIDColumn As DataColumn
    Private m_HireDateColumn As DataColumn
    Private m_HomePhoneColumn As DataColumn
    Private m_IsHourlyColumn As DataColumn
    Private m_IsRehirableColumn As DataColumn
    Private m_LaborerIDColumn As DataColumn
    Private m_LanguagesColumn As DataColumn
    Private m_LastNameColumn As DataColumn
    Private m_LocationIDColumn As DataColumn
    Private m_MiddleNameColumn As DataColumn
    Private m_MobilityTypeIDColumn As DataColumn
    Private m_NameColumn As DataColumn
    Private m_NumberColumn As DataColumn
    Private m_OfficePhoneColumn As DataColumn
    Private m_PlanIDColumn As DataColumn
    Private m_PositionDateColumn As DataColumn
    Private m_PositionIDColumn As DataColumn
    Private m_ReferenceIDColumn As DataColumn
    Private m_ReviewDateColumn As DataColumn
    Private m_SalaryColumn As DataColumn
    Private m_SeparationDateColumn As DataColumn
    Private m_StatusIDColumn As DataColumn
    Private m_SupervisorEmployeeIDColumn As DataColumn
    Private m_TaxNumberColumn As DataColumn
    Private m_VeteranTypeIDColumn As DataColumn
    Private m_W4StatusIDColumn As DataColumn
    Private m_ZipCodeColumn As DataColumn
#End Region

#Region "Constructors"
    ''' <summary>
    ''' Builds an empty table named EmployeeTable with its full column set and primary key by way of
    ''' InitClass. Because it is Friend, outside code gets instances from code in this assembly or
    ''' from the base class calling CreateInstance.
    ''' </summary>
    Friend Sub New()
        MyBase.New("EmployeeTable")
        InitClass()
    End Sub

    ''' <summary>
    ''' Copies table-level settings from another table. It creates no columns or rows and does not
    ''' call InitClass, so the column fields stay Nothing here until InitVars runs against columns
    ''' that exist. table.DataSet is dereferenced without a check, so the source table must belong
    ''' to a DataSet or a NullReferenceException is thrown.
    ''' </summary>
    Friend Sub New(ByVal table As DataTable)
        MyBase.New(table.TableName)
        ' CaseSensitive is set only when the source table overrides its DataSet's value. When the
        ' two match, this table keeps its own default instead of pinning a copy.
        If table.CaseSensitive <> table.DataSet.CaseSensitive Then
            Me.CaseSensitive = table.CaseSensitive
        End If

        ' Locales are compared by their culture names. For example, en-US on the table and en-US
        ' on the DataSet match, so nothing is assigned, while fr-FR against en-US assigns fr-FR.
        If table.Locale.ToString() <> table.DataSet.Locale.ToString() Then
            Me.Locale = table.Locale
        End If
        ' Same rule as above for the XML namespace: only a value that differs from the owning
        ' DataSet is carried over.
        If table.Namespace <> table.DataSet.Namespace Then
            Me.Namespace = table.Namespace
        End If


        ' Prefix, MinimumCapacity and DisplayExpression are copied without any comparison to the
        ' DataSet, even when they equal its values.
        Me.Prefix = table.Prefix
        Me.MinimumCapacity = table.MinimumCapacity
        Me.DisplayExpression = table.DisplayExpression
    End Sub
#End Region

#Region "Properties"
    ''' <summary>
    ''' Browsable(False) keeps this out of designer property grids. The value is Rows.Count, which
    ''' still includes rows marked Deleted until their changes are accepted.
    ''' </summary>
    <System.ComponentModel.Browsable(False)> _
    Public ReadOnly Property Count() As Integer
        Get
            Return Me.Rows.Count
        End Get
    End Property

    ''' <summary>
    ''' Default indexer giving typed access by position. The cast holds because NewRowFromBuilder
    ''' makes every row an EmployeeRow. An index outside 0 to Count - 1 makes the underlying
    ''' collection throw IndexOutOfRangeException.
    ''' </summary>
    Default Public ReadOnly Property Item(ByVal index As Integer) As EmployeeRow
        Get
            Return CType(Me.Rows(index), EmployeeRow)
        End Get
    End Property

    ''' <summary>
    ''' Friend accessors for the cached columns. Each returns its field as it is, so on a table
    ''' built by the settings-copy constructor it returns Nothing until InitVars has bound the
    ''' fields.
    ''' </summary>
    Friend ReadOnly Property EmployeeIDColumn() As DataColumn
        Get
            Return m_EmployeeIDColumn
        End Get
    End Property

    Friend ReadOnly Property Address1Column() As DataColumn
        Get
            Return m_Address1Column
        End Get
    End Property

    Friend ReadOnly Property Address2Column() As DataColumn
        Get
            Return m_Address2Column
        End Get
    End Property

    Friend ReadOnly Property Address3Column() As DataColumn
        Get
            Return m_Address3Column
        End Get
    End Property

    Friend ReadOnly Property BirthDateColumn() As DataColumn
        Get
            Return m_BirthDateColumn
        End Get
    End Property

    Friend ReadOnly Property BonusPercentColumn() As DataColumn
        Get
            Return m_BonusPercentColumn
        End Get
    End Property

    Friend ReadOnly Property CellPhoneColumn() As DataColumn
        Get
            Return m_CellPhoneColumn
        End Get
    End Property

    Friend ReadOnly Property CityIDColumn() As DataColumn
        Get
            Return m_CityIDColumn
        End Get
    End Property

    Friend ReadOnly Property CodeIDColumn() As DataColumn
        Get
            Return m_CodeIDColumn
        End Get
    End Property

    Friend ReadOnly Property CommentsColumn() As DataColumn
        Get
            Return m_CommentsColumn
        End Get
    End Property

    Friend ReadOnly Property DateStampColumn() As DataColumn
        Get
            Return m_DateStampColumn
        End Get
    End Property

    Friend ReadOnly Property DegreesColumn() As DataColumn
        Get
            Return m_DegreesColumn
        End Get
    End Property

    Friend ReadOnly Property DepartmentIDColumn() As DataColumn
        Get
            Return m_DepartmentIDColumn
        End Get
    End Property

    Friend ReadOnly Property DistrictIDColumn() As DataColumn
        Get
            Return m_DistrictIDColumn
        End Get
    End Property

    Friend ReadOnly Property Email1Column() As DataColumn
        Get
            Return m_Email1Column
        End Get
    End Property

    Friend ReadOnly Property Email2Column() As DataColumn
        Get
            Return m_Email2Column
        End Get
    End Property

    Friend ReadOnly Property ExemptionsColumn() As DataColumn
        Get
            Return m_ExemptionsColumn
        End Get
    End Property

    Friend ReadOnly Property FaxPhoneColumn() As DataColumn
        Get
            Return m_FaxPhoneColumn
        End Get
    End Property

    Friend ReadOnly Property FirstNameColumn() As DataColumn
        Get
            Return m_FirstNameColumn
        End Get
    End Property

    Friend ReadOnly Property GenderTypeIDColumn() As DataColumn
        Get
            Return m_GenderTypeIDColumn
        End Get
    End Property

    Friend ReadOnly Property HireDateColumn() As DataColumn
        Get
            Return m_HireDateColumn
        End Get
    End Property

    Friend ReadOnly Property HomePhoneColumn() As DataColumn
        Get
            Return m_HomePhoneColumn
        End Get
    End Property

    Friend ReadOnly Property IsHourlyColumn() As DataColumn
        Get
            Return m_IsHourlyColumn
        End Get
    End Property

    Friend ReadOnly Property IsRehirableColumn() As DataColumn
        Get
            Return m_IsRehirableColumn
        End Get
    End Property

    Friend ReadOnly Property LaborerIDColumn() As DataColumn
        Get
            Return m_LaborerIDColumn
        End Get
    End Property

    Friend ReadOnly Property LanguagesColumn() As DataColumn
        Get
            Return m_LanguagesColumn
        End Get
    End Property

    Friend ReadOnly Property LastNameColumn() As DataColumn
        Get
            Return m_LastNameColumn
        End Get
    End Property

    Friend ReadOnly Property LocationIDColumn() As DataColumn
        Get
            Return m_LocationIDColumn
        End Get
    End Property

    Friend ReadOnly Property MiddleNameColumn() As DataColumn
        Get
            Return m_MiddleNameColumn
        End Get
    End Property

    Friend ReadOnly Property MobilityTypeIDColumn() As DataColumn
        Get
            Return m_MobilityTypeIDColumn
        End Get
    End Property

    Friend ReadOnly Property NameColumn() As DataColumn
        Get
            Return m_NameColumn
        End Get
    End Property

    Friend ReadOnly Property NumberColumn() As DataColumn
        Get
            Return m_NumberColumn
        End Get
    End Property

    Friend ReadOnly Property OfficePhoneColumn() As DataColumn
        Get
            Return m_OfficePhoneColumn
        End Get
    End Property

    Friend ReadOnly Property PlanIDColumn() As DataColumn
        Get
            Return m_PlanIDColumn
        End Get
    End Property

    Friend ReadOnly Property PositionDateColumn() As DataColumn
        Get
            Return m_PositionDateColumn
        End Get
    End Property

    Friend ReadOnly Property PositionIDColumn() As DataColumn
        Get
            Return m_PositionIDColumn
        End Get
    End Property

    Friend ReadOnly Property ReferenceIDColumn() As DataColumn
        Get
            Return m_ReferenceIDColumn
        End Get
    End Property

    Friend ReadOnly Property ReviewDateColumn() As DataColumn
        Get
            Return m_ReviewDateColumn
        End Get
    End Property

    Friend ReadOnly Property SalaryColumn() As DataColumn
        Get
            Return m_SalaryColumn
        End Get
    End Property

    Friend ReadOnly Property SeparationDateColumn() As DataColumn
        Get
            Return m_SeparationDateColumn
        End Get
    End Property

    Friend ReadOnly Property StatusIDColumn() As DataColumn
        Get
            Return m_StatusIDColumn
        End Get
    End Property

    ''' <summary>
    ''' InitClass adds no relation or constraint between this column and EmployeeID. Nothing here
    ''' checks that a supervisor ID names an existing row, and its default of 0 is a plain integer.
    ''' </summary>
    Friend ReadOnly Property SupervisorEmployeeIDColumn() As DataColumn
        Get
            Return m_SupervisorEmployeeIDColumn
        End Get
    End Property

    Friend ReadOnly Property TaxNumberColumn() As DataColumn
        Get
            Return m_TaxNumberColumn
        End Get
    End Property

    Friend ReadOnly Property VeteranTypeIDColumn() As DataColumn
        Get
            Return m_VeteranTypeIDColumn
        End Get
    End Property

    Friend ReadOnly Property W4StatusIDColumn() As DataColumn
        Get
            Return m_W4StatusIDColumn
        End Get
    End Property

    Friend ReadOnly Property ZipCodeColumn() As DataColumn
        Get
            Return m_ZipCodeColumn
        End Get
    End Property

#End Region

#Region "Methods"
    ''' <summary>
    ''' Attaches a row made by NewRow or NewEmployeeRow. Rows.Add enforces the EmployeeID key, so a
    ''' duplicate value throws ConstraintException, and a row already in a table throws
    ''' ArgumentException.
    ''' </summary>
    Public Sub AddEmployeeRow(ByVal row As EmployeeRow)
        Me.Rows.Add(row)
    End Sub

    ''' <summary>
    ''' Looks up by the single-column primary key set in InitClass, wrapping the ID in a one-element
    ''' key array as Rows.Find expects. It returns Nothing when no row has that ID. For example,
    ''' FindByPrimaryKey(7) on a table whose keys are 3 and 5 yields Nothing. On a table with no
    ''' primary key, Find throws MissingPrimaryKeyException.
    ''' </summary>
    Public Function FindByPrimaryKey(ByVal EmployeeID As Integer) As EmployeeRow
        Return CType(Me.Rows.Find(New Object() {EmployeeID}), EmployeeRow)
    End Function

    ''' <summary>
    ''' Lets For Each run over the table directly. Items come back as Object and can be cast to
    ''' EmployeeRow, since every row is created as one.
    ''' </summary>
    Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
        Return Me.Rows.GetEnumerator()
    End Function

    ''' <summary>
    ''' Produces an empty table with this table's schema but none of its rows.
    ''' </summary>
    Public Overrides Function Clone() As DataTable
        ' The base Clone makes the new instance through CreateInstance, which is why the cast to
        ' EmployeeTable holds.
        Dim cln As EmployeeTable = CType(MyBase.Clone(), EmployeeTable)
        ' Rebinds the clone's column fields by name to the columns the clone actually holds, so
        ' its typed accessors and rows read the clone's own column objects.
        Call cln.InitVars()
        Return cln
    End Function

    ''' <summary>
    ''' Factory the base DataTable calls when it needs a fresh table of this type, as Clone does.
    ''' The new instance has already run InitClass.
    ''' </summary>
    Protected Overrides Function CreateInstance() As DataTable
        Return New EmployeeTable()
    End Function

    ''' <summary>
    ''' Rebinds every column field by name against the current Columns collection. The string
    ''' indexer returns Nothing for an absent name, so a renamed or missing column leaves its field
    ''' Nothing instead of throwing here. The failure then shows only when that column is used.
    ''' </summary>
    Friend Sub InitVars()
        m_EmployeeIDColumn = MyBase.Columns("EmployeeID")
        m_Address1Column = MyBase.Columns("Address1")
        m_Address2Column = MyBase.Columns("Address2")
        m_Address3Column = MyBase.Columns("Address3")
        m_BirthDateColumn = MyBase.Columns("BirthDate")
        m_BonusPercentColumn = MyBase.Columns("BonusPercent")
        m_CellPhoneColumn = MyBase.Columns("CellPhone")
        m_CityIDColumn = MyBase.Columns("CityID")
        m_CodeIDColumn = MyBase.Columns("CodeID")
        m_CommentsColumn = MyBase.Columns("Comments")
        m_DateStampColumn = MyBase.Columns("DateStamp")
        m_DegreesColumn = MyBase.Columns("Degrees")
        m_DepartmentIDColumn = MyBase.Columns("DepartmentID")
        m_DistrictIDColumn = MyBase.Columns("DistrictID")
        m_Email1Column = MyBase.Columns("Email1")
        m_Email2Column = MyBase.Columns("Email2")
        m_ExemptionsColumn = MyBase.Columns("Exemptions")
        m_FaxPhoneColumn = MyBase.Columns("FaxPhone")
        m_FirstNameColumn = MyBase.Columns("FirstName")
        m_GenderTypeIDColumn = MyBase.Columns("GenderTypeID")
        m_HireDateColumn = MyBase.Columns("HireDate")
        m_HomePhoneColumn = MyBase.Columns("HomePhone")
        m_IsHourlyColumn = MyBase.Columns("IsHourly")
        m_IsRehirableColumn = MyBase.Columns("IsRehirable")
        m_LaborerIDColumn = MyBase.Columns("LaborerID")
        m_LanguagesColumn = MyBase.Columns("Languages")
        m_LastNameColumn = MyBase.Columns("LastName")
        m_LocationIDColumn = MyBase.Columns("LocationID")
        m_MiddleNameColumn = MyBase.Columns("MiddleName")
        m_MobilityTypeIDColumn = MyBase.Columns("MobilityTypeID")
        m_NameColumn = MyBase.Columns("Name")
        m_NumberColumn = MyBase.Columns("Number")
        m_OfficePhoneColumn = MyBase.Columns("OfficePhone")
        m_PlanIDColumn = MyBase.Columns("PlanID")
        m_PositionDateColumn = MyBase.Columns("PositionDate")
        m_PositionIDColumn = MyBase.Columns("PositionID")
        m_ReferenceIDColumn = MyBase.Columns("ReferenceID")
        m_ReviewDateColumn = MyBase.Columns("ReviewDate")
        m_SalaryColumn = MyBase.Columns("Salary")
        m_SeparationDateColumn = MyBase.Columns("SeparationDate")
        m_StatusIDColumn = MyBase.Columns("StatusID")
        m_SupervisorEmployeeIDColumn = MyBase.Columns("SupervisorEmployeeID")
        m_TaxNumberColumn = MyBase.Columns("TaxNumber")
        m_VeteranTypeIDColumn = MyBase.Columns("VeteranTypeID")
        m_W4StatusIDColumn = MyBase.Columns("W4StatusID")
        m_ZipCodeColumn = MyBase.Columns("ZipCode")
    End Sub

    ''' <summary>
    ''' Creates the columns in a fixed order, and that order sets each column's ordinal, which the
    ''' positional AddEmployeeRow relies on. Each column is added to Columns before its settings are
    ''' applied. Every column is mapped as an XML element, allows DBNull, and gets a caption and a
    ''' default for new rows.
    ''' </summary>
    Private Sub InitClass()
        m_EmployeeIDColumn = New DataColumn("EmployeeID", GetType(System.Int32), Nothing, System.Data.MappingType.Element)
        MyBase.Columns.Add(m_EmployeeIDColumn)
        ' This AllowDBNull setting does not last: assigning PrimaryKey three lines below makes
        ' EmployeeID unique and non-nullable.
        m_EmployeeIDColumn.AllowDBNull = True
        m_EmployeeIDColumn.Caption = "Employee"
        ' With a default of 0, two rows added without an explicit EmployeeID both carry 0, so the
        ' second Rows.Add fails with ConstraintException.
        m_EmployeeIDColumn.DefaultValue = 0
        ' Sets the key that FindByPrimaryKey and Rows.Find search on. It must come after the
        ' column is added, since a key column has to belong to this table.
        MyBase.PrimaryKey = New DataColumn() {m_EmployeeIDColumn}
        m_Address1Column = New DataColumn("Address1", GetType(System.String), Nothing, System.Data.MappingType.Element)
        MyBase.Columns.Add(m_Address1Column)
        m_Address1Column.AllowDBNull = True
        m_Address1Column.Caption = "Address1"
        ' String columns default to an empty string, so a new row holds empty text rather than
        ' DBNull until a value is assigned.
        m_Address1Column.DefaultValue = String.Empty
        m_Address2Column = New DataColumn("Address2", GetType(System.String), Nothing, System.Data.MappingType.Element)
        MyBase.Columns.Add(m_Address2Column)
        m_Address2Column.AllowDBNull = True
        m_Address2Column.Caption = "Address2"
        m_Address2Column.DefaultValue = String.Empty
        m_Address3Column = New DataColumn("Address3", GetType(System.String), Nothing, System.Data.MappingType.Element)
        MyBase.Columns.Add(m_Address3Column)
        m_Address3Column.AllowDBNull = True
        m_Address3Column.Caption = "Address3"
        m_Address3Column.DefaultValue = String.Empty
        m_BirthDateColumn = New DataColumn("BirthDate", GetType(System.DateTime), Nothing, System.Data.MappingType.Element)
        MyBase.Columns.Add(m_BirthDateColumn)
        m_BirthDateColumn.AllowDBNull = True
        m_BirthDateColumn.Caption = "Birth Date"
        ' DateTime.Now is read once, when InitClass runs, and then stays fixed. For example, a
        ' table built at time T0 gives every later row a BirthDate of T0, however much later the
        ' row is made. HireDate, PositionDate, ReviewDate and SeparationDate behave the same way.
        m_BirthDateColumn.DefaultValue = System.DateTime.Now
        ' Integer percentage with no range check here. Any Int32 is accepted, negative values
        ' included.
        m_BonusPercentColumn = New DataColumn("BonusPercent", GetType(System.Int32), Nothing, System.Data.MappingType.Element)
        MyBase.Columns.Add(m_BonusPercentColumn)
        m_BonusPercentColumn.AllowDBNull = True
        m_BonusPercentColumn.Caption = "Bonus Percent"
        m_BonusPercentColumn.DefaultValue = 0
        m_CellPhoneColumn = New DataColumn("CellPhone", GetType(System.String), Nothing, System.Data.MappingType.Element)
        MyBase.Columns.Add(m_CellPhoneColumn)
        m_CellPhoneColumn.AllowDBNull = True
        m_CellPhoneColumn.Caption = "Cell Phone"
        m_CellPhoneColumn.DefaultValue = String.Empty
        m_CityIDColumn = New DataColumn("CityID", GetType(System.Int32), Nothing, System.Data.MappingType.Element)
        MyBase.Columns.Add(m_CityIDColumn)
        m_CityIDColumn.AllowDBNull = True
        m_CityIDColumn.Caption = "City"
        m_CityIDColumn.DefaultValue = 0
        m_CodeIDColumn = New DataColumn("CodeID", GetType(System.Int32), Nothing, System.Data.MappingType.Element)
        MyBase.Columns.Add(m_CodeIDColumn)
        m_CodeIDColumn.AllowDBNull = True
        m_CodeIDColumn.Caption = "Code"
        m_CodeIDColumn.DefaultValue = 0
        m_CommentsColumn = New DataColumn("Comments", GetType(System.String), Nothing, System.Data.MappingType.Element)
        MyBase.Columns.Add(m_CommentsColumn)
        m_CommentsColumn.AllowDBNull = True
        m_CommentsColumn.Caption = "Comments"
        m_CommentsColumn.DefaultValue = String.Empty
        m_DateStampColumn = New DataColumn("DateStamp", GetType(System.DateTime), Nothing, System.Data.MappingType.Element)
        MyBase.Columns.Add(m_DateStampColumn)
        m_DateStampColumn.AllowDBNull = True
        m_DateStampColumn.Caption = "Date Stamp"
        ' Like the other date defaults, this is fixed when the table is built. NewEmployeeRow
        ' resets it just before each row it creates.
        m_DateStampColumn.DefaultValue = System.DateTime.Now
        m_DegreesColumn = New DataColumn("Degrees", GetType(System.String), Nothing, System.Data.MappingType.Element)
        MyBase.Columns.Add(m_DegreesColumn)
        m_DegreesColumn.AllowDBNull = True
        m_DegreesColumn.Caption = "Degrees"
        m_DegreesColumn.DefaultValue = String.Empty
        m_DepartmentIDColumn = New DataColumn("DepartmentID", GetType(System.Int32), Nothing, System.Data.MappingType.Element)
        MyBase.Columns.Add(m_DepartmentIDColumn)
        m_DepartmentIDColumn.AllowDBNull = True
        m_DepartmentIDColumn.Caption = "Department"
        m_DepartmentIDColumn.DefaultValue = 0
        m_DistrictIDColumn = New DataColumn("DistrictID", GetType(System.Int32), Nothing, System.Data.MappingType.Element)
        MyBase.Columns.Add(m_DistrictIDColumn)
        m_DistrictIDColumn.AllowDBNull = True
        m_DistrictIDColumn.Caption = "District"
        m_DistrictIDColumn.DefaultValue = 0
        m_Email1Column = New DataColumn("Email1", GetType(System.String), Nothing, System.Data.MappingType.Element)
        MyBase.Columns.Add(m_Email1Column)
        m_Email1Column.AllowDBNull = True
        m_Email1Column.Caption = "Email1"
        m_Email1Column.DefaultValue = String.Empty
        m_Email2Column = New DataColumn("Email2", GetType(System.String), Nothing, System.Data.MappingType.Element)
        MyBase.Columns.Add(m_Email2Column)
        m_Email2Column.AllowDBNull = True
        m_Email2Column.Caption = "Email2"
        m_Email2Column.DefaultValue = String.Empty
        m_ExemptionsColumn = New DataColumn("Exemptions", GetType(System.Int32), Nothing, System.Data.MappingType.Element)
        MyBase.Columns.Add(m_ExemptionsColumn)
        m_ExemptionsColumn.AllowDBNull = True
        m_ExemptionsColumn.Caption = "Exemptions"
        m_ExemptionsColumn.DefaultValue = 0
        m_FaxPhoneColumn = New DataColumn("FaxPhone", GetType(System.String), Nothing, System.Data.MappingType.Element)
        MyBase.Columns.Add(m_FaxPhoneColumn)
        m_FaxPhoneColumn.AllowDBNull = True
        m_FaxPhoneColumn.Caption = "Fax Phone"
        m_FaxPhoneColumn.DefaultValue = String.Empty
        m_FirstNameColumn = New DataColumn("FirstName", GetType(System.String), Nothing, System.Data.MappingType.Element)
        MyBase.Columns.Add(m_FirstNameColumn)
        m_FirstNameColumn.AllowDBNull = True
        m_FirstNameColumn.Caption = "First Name"
        m_FirstNameColumn.DefaultValue = String.Empty
        m_GenderTypeIDColumn = New DataColumn("GenderTypeID", GetType(System.Int32), Nothing, System.Data.MappingType.Element)
        MyBase.Columns.Add(m_GenderTypeIDColumn)
        m_GenderTypeIDColumn.AllowDBNull = True
        m_GenderTypeIDColumn.Caption = "Gender Type"
        m_GenderTypeIDColumn.DefaultValue = 0
        m_HireDateColumn = New DataColumn("HireDate", GetType(System.DateTime), Nothing, System.Data.MappingType.Element)
        MyBase.Columns.Add(m_HireDateColumn)
        m_HireDateColumn.AllowDBNull = True
        m_HireDateColumn.Caption = "Hire Date"
        m_HireDateColumn.DefaultValue = System.DateTime.Now
        m_HomePhoneColumn = New DataColumn("HomePhone", GetType(System.String), Nothing, System.Data.MappingType.Element)
        MyBase.Columns.Add(m_HomePhoneColumn)
        m_HomePhoneColumn.AllowDBNull = True
        m_HomePhoneColumn.Caption = "Home Phone"
        m_HomePhoneColumn.DefaultValue = String.Empty
        m_IsHourlyColumn = New DataColumn("IsHourly", GetType(System.Boolean), Nothing, System.Data.MappingType.Element)
        MyBase.Columns.Add(m_IsHourlyColumn)
        m_IsHourlyColumn.AllowDBNull = True
        m_IsHourlyColumn.Caption = "Is Hourly"
        ' The default is the string form of False. DataColumn converts a default to the column's
        ' Boolean type, so new rows hold False. IsRehirable below uses the same default.
        m_IsHourlyColumn.DefaultValue = Boolean.FalseString
        m_IsRehirableColumn = New DataColumn("IsRehirable", GetType(System.Boolean), Nothing, System.Data.MappingType.Element)
        MyBase.Columns.Add(m_IsRehirableColumn)
        m_IsRehirableColumn.AllowDBNull = True
        m_IsRehirableColumn.Caption = "Is Rehirable"
        m_IsRehirableColumn.DefaultValue = Boolean.FalseString
        m_LaborerIDColumn = New DataColumn("LaborerID", GetType(System.Int32), Nothing, System.Data.MappingType.Element)
        MyBase.Columns.Add(m_LaborerIDColumn)
        m_LaborerIDColumn.AllowDBNull = True
        m_LaborerIDColumn.Caption = "Laborer"
        m_LaborerIDColumn.DefaultValue = 0
        m_LanguagesColumn = New DataColumn("Languages", GetType(System.String), Nothing, System.Data.MappingType.Element)
        MyBase.Columns.Add(m_LanguagesColumn)
        m_LanguagesColumn.AllowDBNull = True
        m_LanguagesColumn.Caption = "Languages"
        m_LanguagesColumn.DefaultValue = String.Empty
        m_LastNameColumn = New DataColumn("LastName", GetType(System.String), Nothing, System.Data.MappingType.Element)
        MyBase.Columns.Add(m_LastNameColumn)
        m_LastNameColumn.AllowDBNull = True
        m_LastNameColumn.Caption = "Last Name"
        m_LastNameColumn.DefaultValue = String.Empty
        m_LocationIDColumn = New DataColumn("LocationID", GetType(System.Int32), Nothing, System.Data.MappingType.Element)
        MyBase.Columns.Add(m_LocationIDColumn)
        m_LocationIDColumn.AllowDBNull = True
        m_LocationIDColumn.Caption = "Location"
        m_LocationIDColumn.DefaultValue = 0
        m_MiddleNameColumn = New DataColumn("MiddleName", GetType(System.String), Nothing, System.Data.MappingType.Element)
        MyBase.Columns.Add(m_MiddleNameColumn)
        m_MiddleNameColumn.AllowDBNull = True
        m_MiddleNameColumn.Caption = "Middle Name"
        m_MiddleNameColumn.DefaultValue = String.Empty
        m_MobilityTypeIDColumn = New DataColumn("MobilityTypeID", GetType(System.Int32), Nothing, System.Data.MappingType.Element)
        MyBase.Columns.Add(m_MobilityTypeIDColumn)
        m_MobilityTypeIDColumn.AllowDBNull = True
        m_MobilityTypeIDColumn.Caption = "Mobility Type"
        m_MobilityTypeIDColumn.DefaultValue = 0
        m_NameColumn = New DataColumn("Name", GetType(System.String), Nothing, System.Data.MappingType.Element)
        MyBase.Columns.Add(m_NameColumn)
        m_NameColumn.AllowDBNull = True
        m_NameColumn.Caption = "Name"
        m_NameColumn.DefaultValue = String.Empty
        m_NumberColumn = New DataColumn("Number", GetType(System.String), Nothing, System.Data.MappingType.Element)
        MyBase.Columns.Add(m_NumberColumn)
        m_NumberColumn.AllowDBNull = True
        m_NumberColumn.Caption = "Number"
        m_NumberColumn.DefaultValue = String.Empty
        m_OfficePhoneColumn = New DataColumn("OfficePhone", GetType(System.String), Nothing, System.Data.MappingType.Element)
        MyBase.Columns.Add(m_OfficePhoneColumn)
        m_OfficePhoneColumn.AllowDBNull = True
        m_OfficePhoneColumn.Caption = "Office Phone"
        m_OfficePhoneColumn.DefaultValue = String.Empty
        m_PlanIDColumn = New DataColumn("PlanID", GetType(System.Int32), Nothing, System.Data.MappingType.Element)
        MyBase.Columns.Add(m_PlanIDColumn)
        m_PlanIDColumn.AllowDBNull = True
        m_PlanIDColumn.Caption = "Plan"
        m_PlanIDColumn.DefaultValue = 0
        m_PositionDateColumn = New DataColumn("PositionDate", GetType(System.DateTime), Nothing, System.Data.MappingType.Element)
        MyBase.Columns.Add(m_PositionDateColumn)
        m_PositionDateColumn.AllowDBNull = True
        m_PositionDateColumn.Caption = "Position Date"
        m_PositionDateColumn.DefaultValue = System.DateTime.Now
        m_PositionIDColumn = New DataColumn("PositionID", GetType(System.Int32), Nothing, System.Data.MappingType.Element)
        MyBase.Columns.Add(m_PositionIDColumn)
        m_PositionIDColumn.AllowDBNull = True
        m_PositionIDColumn.Caption = "Position"
        m_PositionIDColumn.DefaultValue = 0
        m_ReferenceIDColumn = New DataColumn("ReferenceID", GetType(System.Int32), Nothing, System.Data.MappingType.Element)
        MyBase.Columns.Add(m_ReferenceIDColumn)
        m_ReferenceIDColumn.AllowDBNull = True
        m_ReferenceIDColumn.Caption = "Reference"
        m_ReferenceIDColumn.DefaultValue = 0
        m_ReviewDateColumn = New DataColumn("ReviewDate", GetType(System.DateTime), Nothing, System.Data.MappingType.Element)
        MyBase.Columns.Add(m_ReviewDateColumn)
        m_ReviewDateColumn.AllowDBNull = True
        m_ReviewDateColumn.Caption = "Review Date"
        m_ReviewDateColumn.DefaultValue = System.DateTime.Now
        ' Salary is a Double, so the integer 0 default below is stored as 0.0. Values are binary
        ' floating point rather than exact decimals.
        m_SalaryColumn = New DataColumn("Salary", GetType(System.Double), Nothing, System.Data.MappingType.Element)
        MyBase.Columns.Add(m_SalaryColumn)
        m_SalaryColumn.AllowDBNull = True
        m_SalaryColumn.Caption = "Salary"
        m_SalaryColumn.DefaultValue = 0
        m_SeparationDateColumn = New DataColumn("SeparationDate", GetType(System.DateTime), Nothing, System.Data.MappingType.Element)
        MyBase.Columns.Add(m_SeparationDateColumn)
        m_SeparationDateColumn.AllowDBNull = True
        m_SeparationDateColumn.Caption = "Separation Date"
        m_SeparationDateColumn.DefaultValue = System.DateTime.Now
        m_StatusIDColumn = New DataColumn("StatusID", GetType(System.Int32), Nothing, System.Data.MappingType.Element)
        MyBase.Columns.Add(m_StatusIDColumn)
        m_StatusIDColumn.AllowDBNull = True
        m_StatusIDColumn.Caption = "Status"
        m_StatusIDColumn.DefaultValue = 0
        m_SupervisorEmployeeIDColumn = New DataColumn("SupervisorEmployeeID", GetType(System.Int32), Nothing, System.Data.MappingType.Element)
        MyBase.Columns.Add(m_SupervisorEmployeeIDColumn)
        m_SupervisorEmployeeIDColumn.AllowDBNull = True
        m_SupervisorEmployeeIDColumn.Caption = "Supervisor Employee"
        m_SupervisorEmployeeIDColumn.DefaultValue = 0
        m_TaxNumberColumn = New DataColumn("TaxNumber", GetType(System.String), Nothing, System.Data.MappingType.Element)
        MyBase.Columns.Add(m_TaxNumberColumn)
        m_TaxNumberColumn.AllowDBNull = True
        m_TaxNumberColumn.Caption = "Tax Number"
        m_TaxNumberColumn.DefaultValue = String.Empty
        m_VeteranTypeIDColumn = New DataColumn("VeteranTypeID", GetType(System.Int32), Nothing, System.Data.MappingType.Element)
        MyBase.Columns.Add(m_VeteranTypeIDColumn)
        m_VeteranTypeIDColumn.AllowDBNull = True
        m_VeteranTypeIDColumn.Caption = "Veteran Type"
        m_VeteranTypeIDColumn.DefaultValue = 0
        m_W4StatusIDColumn = New DataColumn("W4StatusID", GetType(System.Int32), Nothing, System.Data.MappingType.Element)
        MyBase.Columns.Add(m_W4StatusIDColumn)
        m_W4StatusIDColumn.AllowDBNull = True
        m_W4StatusIDColumn.Caption = "W4 Status"
        m_W4StatusIDColumn.DefaultValue = 0
        m_ZipCodeColumn = New DataColumn("ZipCode", GetType(System.String), Nothing, System.Data.MappingType.Element)
        MyBase.Columns.Add(m_ZipCodeColumn)
        m_ZipCodeColumn.AllowDBNull = True
        m_ZipCodeColumn.Caption = "Zip Code"
        m_ZipCodeColumn.DefaultValue = String.Empty
    End Sub

    ''' <summary>
    ''' Returns a new detached row carrying the column defaults. It is not in Rows until it is
    ''' passed to AddEmployeeRow.
    ''' </summary>
    Public Function NewEmployeeRow() As EmployeeRow
        ' Refreshing the default first gives the row the current time as its DateStamp. For
        ' example, a table built at T0 and a row made at T1 yields DateStamp T1, while HireDate
        ' still defaults to T0. This changes the shared column, so rows made later by plain NewRow
        ' also get T1.
        m_DateStampColumn.DefaultValue = System.DateTime.Now
        Return CType(Me.NewRow(), EmployeeRow)
    End Function

    ''' <summary>
    ''' The base NewRow calls this override, which makes every row in this table an EmployeeRow.
    ''' That is what lets the casts in Item, FindByPrimaryKey and the Add methods succeed.
    ''' </summary>
    Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
        Return New EmployeeRow(builder)
    End Function

    ''' <summary>
    ''' Tells the base class which row type this table uses, so the typed row arrays it builds hold
    ''' EmployeeRow.
    ''' </summary>
    Protected Overrides Function GetRowType() As System.Type
        Return GetType(EmployeeRow)
    End Function

    ''' <summary>
    ''' The four row-event overrides only forward to the base class, which raises the matching
    ''' public events. They add no behavior of their own.
    ''' </summary>
    Protected Overrides Sub OnRowChanged(ByVal e As DataRowChangeEventArgs)
        MyBase.OnRowChanged(e)
    End Sub

    Protected Overrides Sub OnRowChanging(ByVal e As DataRowChangeEventArgs)
        MyBase.OnRowChanging(e)
    End Sub

    Protected Overrides Sub OnRowDeleted(ByVal e As DataRowChangeEventArgs)
        MyBase.OnRowDeleted(e)
    End Sub

    Protected Overrides Sub OnRowDeleting(ByVal e As DataRowChangeEventArgs)
        MyBase.OnRowDeleting(e)
    End Sub

    ''' <summary>
    ''' Rows.Remove takes the row out of the table at once instead of leaving it marked Deleted, so
    ''' no pending delete is left behind for a later save.
    ''' </summary>
    Public Sub RemoveEmployeeRow(ByVal row As EmployeeRow)
        Me.Rows.Remove(row)
    End Sub

    ''' <summary>
    ''' Creates, fills and attaches a row in one call, then returns it already in Rows. Every column
    ''' must be supplied, so no value comes from a column default. None of the typed parameters can
    ''' carry DBNull.
    ''' </summary>
    Public Function AddEmployeeRow( _
                ByVal EmployeeID As Integer, _
                ByVal Address1 As String, _
                ByVal Address2 As String, _
                ByVal Address3 As String, _
                ByVal BirthDate As DateTime, _
                ByVal BonusPercent As Integer, _
                ByVal CellPhone As String, _
                ByVal CityID As Integer, _
                ByVal CodeID As Integer, _
                ByVal Comments As String, _
                ByVal DateStamp As DateTime, _
                ByVal Degrees As String, _
                ByVal DepartmentID As Integer, _
                ByVal DistrictID As Integer, _
                ByVal Email1 As String, _
                ByVal Email2 As String, _
                ByVal Exemptions As Integer, _
                ByVal FaxPhone As String, _
                ByVal FirstName As String, _
                ByVal GenderTypeID As Integer, _
                ByVal HireDate As DateTime, _
                ByVal HomePhone As String, _
                ByVal IsHourly As Boolean, _
                ByVal IsRehirable As Boolean, _
                ByVal LaborerID As Integer, _
                ByVal Languages As String, _
                ByVal LastName As String, _
                ByVal LocationID As Integer, _
                ByVal MiddleName As String, _
                ByVal MobilityTypeID As Integer, _
                ByVal Name As String, _
                ByVal Number As String, _
                ByVal OfficePhone As String, _
                ByVal PlanID As Integer, _
                ByVal PositionDate As DateTime, _
                ByVal PositionID As Integer, _
                ByVal ReferenceID As Integer, _
                ByVal ReviewDate As DateTime, _
                ByVal Salary As Double, _
                ByVal SeparationDate As DateTime, _
                ByVal StatusID As Integer, _
                ByVal SupervisorEmployeeID As Integer, _
                ByVal TaxNumber As String, _
                ByVal VeteranTypeID As Integer, _
                ByVal W4StatusID As Integer, _
                ByVal ZipCode As String _
            ) As EmployeeRow
        ' Uses plain NewRow, not NewEmployeeRow, so the DateStamp default is not refreshed here.
        ' The ItemArray below overwrites it anyway.
        Dim rowEmployeeRow As EmployeeRow = CType(Me.NewRow(), EmployeeRow)
        ' Values are assigned by position, so this list must keep the column order from InitClass.
        ' For example, swapping Address1 and Address2 here would store each in the other's column
        ' with no error, since both are strings. A value that cannot convert to its column's type
        ' throws before the row is added.
        rowEmployeeRow.ItemArray = New Object() {EmployeeID, Address1, Address2, Address3, BirthDate, BonusPercent, CellPhone, CityID, CodeID, Comments, DateStamp, Degrees, DepartmentID, DistrictID, Email1, Email2, Exemptions, FaxPhone, FirstName, GenderTypeID, HireDate, HomePhone, IsHourly, IsRehirable, LaborerID, Languages, LastName, LocationID, MiddleName, MobilityTypeID, Name, Number, OfficePhone, PlanID, PositionDate, PositionID, ReferenceID, ReviewDate, Salary, SeparationDate, StatusID, SupervisorEmployeeID, TaxNumber, VeteranTypeID, W4StatusID, ZipCode}
        ' Adding enforces the primary key. An EmployeeID already present throws
        ' ConstraintException, and the filled row stays detached.
        Me.Rows.Add(rowEmployeeRow)
        Return rowEmployeeRow
    End Function
#End Region


End Class
End Namespace
