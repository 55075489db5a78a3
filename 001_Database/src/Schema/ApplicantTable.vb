Imports System.Xml.XPath
Imports System.Xml.Serialization
Imports System.ComponentModel
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Data.SqlTypes

Namespace Schema

    ''' <summary>
    ''' The debugger steps over every member of this class rather than into it.
    ''' </summary>
    <DebuggerStepThrough()> _
    Public Class ApplicantTable
        Inherits DataTable
        Implements IEnumerable

        ''' <summary>
        ''' Holds applicant records in a typed DataTable. InitClass builds the columns, makes
        ''' ApplicantID the primary key, and keeps each column in one of these fields, so the
        ''' accessors return it without a lookup by name. NewRowFromBuilder makes every row
        ''' ApplicantRow, and the add, find, remove, index and enumerate members all cast from the
        ''' base Rows collection on that basis. The fields are shared state that must be set before
        ''' use: the parameterless constructor sets them through InitClass, while the copying
        ''' constructor leaves them Nothing until InitVars runs. Clone re-binds them with InitVars,
        ''' and NewApplicantRow changes the DateStamp default on each call.
        ''' </summary>
        Private m_ApplicantIDColumn As DataColumn
        Private m_Address1Column As DataColumn
        Private m_Address2Column As DataColumn
        Private m_Address3Column As DataColumn
        Private m_ApplicationDateColumn As DataColumn
        Private m_BirthDateColumn As DataColumn
        Private m_CellPhoneColumn As DataColumn
        Private m_CityColumn As DataColumn
        Private m_CodeIDColumn As DataColumn
        Private m_CommentsColumn As DataColumn
        Private m_DateHiredColumn As DataColumn
        Private m_DateStampColumn As DataColumn
        Private m_DegreesColumn As DataColumn
        Private m_DistrictIDColumn As DataColumn
        Private m_EmailColumn As DataColumn
        Private m_ExemptionsColumn As DataColumn
        Private m_FaxPhoneColumn As DataColumn
        Private m_FirstNameColumn As DataColumn
        Private m_GenderTypeIDColumn As DataColumn
        Private m_HomePhoneColumn As DataColumn
        Private m_IsMobileColumn As DataColumn
        Private m_LanguagesColumn As DataColumn
        Private m_LastNameColumn As DataColumn
        Private m_MiddleNameColumn As DataColumn
        Private m_NameColumn As DataColumn
        Private m_OfficePhoneColumn As DataColumn
        Private m_ReferenceIDColumn As DataColumn
        Private m_TaxNumberColumn As DataColumn
        Private m_VeteranTypeIDColumn As DataColumn
        Private m_WagesColumn As DataColumn
        Private m_ZipColumn As DataColumn

        ''' <summary>
        ''' Builds a complete, empty table with the full schema. CreateInstance also comes here, so
        ''' every new instance the base class asks for gets the same columns and key.
        ''' </summary>
        Friend Sub New()
            MyBase.New("ApplicantTable")
            ' Must run before any accessor, NewApplicantRow or AddApplicantRow is used, since
            ' those read the column fields it assigns.
            InitClass()
        End Sub 'New

        Friend Sub New(ByVal table As DataTable)
            ' Copies only table-level settings: no columns are added here, and the column fields
            ' stay Nothing until InitVars runs against a table that has them.
            MyBase.New(table.TableName)
            ' The source table must belong to a DataSet, since each check reads that DataSet's
            ' setting. Only settings that differ from it are copied over.
            If table.CaseSensitive <> table.DataSet.CaseSensitive Then
                ' CaseSensitive is assigned only when it differs. A table that already matches its
                ' DataSet is left alone.
                Me.CaseSensitive = table.CaseSensitive
            End If
            ' Cultures are compared by their ToString names, such as "en-US". Two separate
            ' CultureInfo objects for the same culture count as equal here, and nothing is copied.
            If table.Locale.ToString <> table.DataSet.Locale.ToString Then
                Me.Locale = table.Locale
            End If
            If table.Namespace <> table.DataSet.Namespace Then
                Me.Namespace = table.Namespace
            End If
            ' These three are copied whatever their value, with no comparison against the DataSet.
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
            Me.DisplayExpression = table.DisplayExpression
        End Sub 'New

        ''' <summary>
        ''' Browsable(False) hides Count from designer property grids. The value is Rows.Count,
        ''' which still includes rows marked Deleted until AcceptChanges removes them.
        ''' </summary>
        <Browsable(False)> _
        Public ReadOnly Property Count() As Integer
            Get
                Return MyBase.Rows.Count
            End Get
        End Property 'Count

        ''' <summary>
        ''' As the default property, it lets callers write table(0) instead of table.Item(0). The
        ''' cast holds because every row this table creates is an ApplicantRow.
        ''' </summary>
        Default Public ReadOnly Property Item(ByVal index As Integer) As ApplicantRow
            Get
                ' Throws IndexOutOfRangeException when index is outside 0 to Count - 1.
                Return CType(MyBase.Rows(index), ApplicantRow)
            End Get
        End Property 'Item

        ''' <summary>
        ''' Each column accessor is Friend, so only code in this assembly can reach it. Each returns
        ''' the field as InitClass or InitVars last set it, which is Nothing on a table made by the
        ''' copying constructor until InitVars runs.
        ''' </summary>
        Friend ReadOnly Property ApplicantIDColumn() As DataColumn
            Get
                Return m_ApplicantIDColumn
            End Get
        End Property 'ApplicantIDColumn

        Friend ReadOnly Property Address1Column() As DataColumn
            Get
                Return m_Address1Column
            End Get
        End Property 'Address1Column

        Friend ReadOnly Property Address2Column() As DataColumn
            Get
                Return m_Address2Column
            End Get
        End Property 'Address2Column

        Friend ReadOnly Property Address3Column() As DataColumn
            Get
                Return m_Address3Column
            End Get
        End Property 'Address3Column

        Friend ReadOnly Property ApplicationDateColumn() As DataColumn
            Get
                Return m_ApplicationDateColumn
            End Get
        End Property 'ApplicationDateColumn

        Friend ReadOnly Property BirthDateColumn() As DataColumn
            Get
                Return m_BirthDateColumn
            End Get
        End Property 'BirthDateColumn

        Friend ReadOnly Property CellPhoneColumn() As DataColumn
            Get
                Return m_CellPhoneColumn
            End Get
        End Property 'CellPhoneColumn

        Friend ReadOnly Property CityColumn() As DataColumn
            Get
                Return m_CityColumn
            End Get
        End Property 'CityColumn

        Friend ReadOnly Property CodeIDColumn() As DataColumn
            Get
                Return m_CodeIDColumn
            End Get
        End Property 'CodeIDColumn

        Friend ReadOnly Property CommentsColumn() As DataColumn
            Get
                Return m_CommentsColumn
            End Get
        End Property 'CommentsColumn

        Friend ReadOnly Property DateHiredColumn() As DataColumn
            Get
                Return m_DateHiredColumn
            End Get
        End Property 'DateHiredColumn

        Friend ReadOnly Property DateStampColumn() As DataColumn
            Get
                Return m_DateStampColumn
            End Get
        End Property 'DateStampColumn

        Friend ReadOnly Property DegreesColumn() As DataColumn
            Get
                Return m_DegreesColumn
            End Get
        End Property 'DegreesColumn

        Friend ReadOnly Property DistrictIDColumn() As DataColumn
            Get
                Return m_DistrictIDColumn
            End Get
        End Property 'DistrictIDColumn

        Friend ReadOnly Property EmailColumn() As DataColumn
            Get
                Return m_EmailColumn
            End Get
        End Property 'EmailColumn

        Friend ReadOnly Property ExemptionsColumn() As DataColumn
            Get
                Return m_ExemptionsColumn
            End Get
        End Property 'ExemptionsColumn

        Friend ReadOnly Property FaxPhoneColumn() As DataColumn
            Get
                Return m_FaxPhoneColumn
            End Get
        End Property 'FaxPhoneColumn

        Friend ReadOnly Property FirstNameColumn() As DataColumn
            Get
                Return m_FirstNameColumn
            End Get
        End Property 'FirstNameColumn

        Friend ReadOnly Property GenderTypeIDColumn() As DataColumn
            Get
                Return m_GenderTypeIDColumn
            End Get
        End Property 'GenderTypeIDColumn

        Friend ReadOnly Property HomePhoneColumn() As DataColumn
            Get
                Return m_HomePhoneColumn
            End Get
        End Property 'HomePhoneColumn

        Friend ReadOnly Property IsMobileColumn() As DataColumn
            Get
                Return m_IsMobileColumn
            End Get
        End Property 'IsMobileColumn

        Friend ReadOnly Property LanguagesColumn() As DataColumn
            Get
                Return m_LanguagesColumn
            End Get
        End Property 'LanguagesColumn

        Friend ReadOnly Property LastNameColumn() As DataColumn
            Get
                Return m_LastNameColumn
            End Get
        End Property 'LastNameColumn

        Friend ReadOnly Property MiddleNameColumn() As DataColumn
            Get
                Return m_MiddleNameColumn
            End Get
        End Property 'MiddleNameColumn

        ''' <summary>
        ''' Name is a stored column of its own. Nothing here builds it from FirstName, MiddleName
        ''' and LastName, so it can hold a value that does not match them.
        ''' </summary>
        Friend ReadOnly Property NameColumn() As DataColumn
            Get
                Return m_NameColumn
            End Get
        End Property 'NameColumn

        Friend ReadOnly Property OfficePhoneColumn() As DataColumn
            Get
                Return m_OfficePhoneColumn
            End Get
        End Property 'OfficePhoneColumn

        Friend ReadOnly Property ReferenceIDColumn() As DataColumn
            Get
                Return m_ReferenceIDColumn
            End Get
        End Property 'ReferenceIDColumn

        Friend ReadOnly Property TaxNumberColumn() As DataColumn
            Get
                Return m_TaxNumberColumn
            End Get
        End Property 'TaxNumberColumn

        Friend ReadOnly Property VeteranTypeIDColumn() As DataColumn
            Get
                Return m_VeteranTypeIDColumn
            End Get
        End Property 'VeteranTypeIDColumn

        Friend ReadOnly Property WagesColumn() As DataColumn
            Get
                Return m_WagesColumn
            End Get
        End Property 'WagesColumn

        Friend ReadOnly Property ZipColumn() As DataColumn
            Get
                Return m_ZipColumn
            End Get
        End Property 'ZipColumn

        ''' <summary>
        ''' The row should come from this table's NewApplicantRow or NewRow. Rows.Add throws if the
        ''' row belongs to another table or is already in the collection, and throws
        ''' ConstraintException if its ApplicantID is already used by another row.
        ''' </summary>
        Public Overloads Sub AddApplicantRow(ByVal row As ApplicantRow)
            MyBase.Rows.Add(row)
        End Sub 'AddApplicantRow

        ''' <summary>
        ''' Rows.Find needs a primary key set on the table, and throws without one. It returns
        ''' Nothing when no row has this ApplicantID.
        ''' </summary>
        Public Function FindByPrimaryKey(ByVal ApplicantID As Integer) As ApplicantRow
            ' Find takes the key values in PrimaryKey order. The key has one column, so the array
            ' holds one boxed Integer. For example, FindByPrimaryKey(7) looks only for ApplicantID
            ' 7.
            Return CType(MyBase.Rows.Find(New Object() {ApplicantID}), ApplicantRow)
        End Function 'FindByPrimaryKey

        ''' <summary>
        ''' Lets For Each run over the table directly. Items come back as Object and include rows
        ''' marked Deleted, whose values throw when read.
        ''' </summary>
        Public Overloads Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return MyBase.Rows.GetEnumerator()
        End Function 'GetEnumerator

        Public Overrides Function Clone() As DataTable
            ' This cast works only because CreateInstance returns an ApplicantTable, so the base
            ' Clone builds one of this type.
            Dim cln As ApplicantTable = CType(MyBase.Clone(), ApplicantTable)
            ' Looks the column fields up again by name, so they point at the clone's own columns.
            cln.InitVars()
            Return cln
        End Function 'Clone

        ''' <summary>
        ''' The base DataTable calls this when it needs a new empty table of the same type.
        ''' Returning New ApplicantTable runs InitClass, so that table has the full schema.
        ''' </summary>
        Protected Overrides Function CreateInstance() As DataTable
            Return New ApplicantTable()
        End Function 'CreateInstance

        ''' <summary>
        ''' These names must match the ones given in InitClass; a name not found leaves its field
        ''' Nothing.
        ''' </summary>
        Friend Sub InitVars()
            m_ApplicantIDColumn = MyBase.Columns("ApplicantID")
            m_Address1Column = MyBase.Columns("Address1")
            m_Address2Column = MyBase.Columns("Address2")
            m_Address3Column = MyBase.Columns("Address3")
            m_ApplicationDateColumn = MyBase.Columns("ApplicationDate")
            m_BirthDateColumn = MyBase.Columns("BirthDate")
            m_CellPhoneColumn = MyBase.Columns("CellPhone")
            m_CityColumn = MyBase.Columns("City")
            m_CodeIDColumn = MyBase.Columns("CodeID")
            m_CommentsColumn = MyBase.Columns("Comments")
            m_DateHiredColumn = MyBase.Columns("DateHired")
            m_DateStampColumn = MyBase.Columns("DateStamp")
            m_DegreesColumn = MyBase.Columns("Degrees")
            m_DistrictIDColumn = MyBase.Columns("DistrictID")
            m_EmailColumn = MyBase.Columns("Email")
            m_ExemptionsColumn = MyBase.Columns("Exemptions")
            m_FaxPhoneColumn = MyBase.Columns("FaxPhone")
            m_FirstNameColumn = MyBase.Columns("FirstName")
            m_GenderTypeIDColumn = MyBase.Columns("GenderTypeID")
            m_HomePhoneColumn = MyBase.Columns("HomePhone")
            m_IsMobileColumn = MyBase.Columns("IsMobile")
            m_LanguagesColumn = MyBase.Columns("Languages")
            m_LastNameColumn = MyBase.Columns("LastName")
            m_MiddleNameColumn = MyBase.Columns("MiddleName")
            m_NameColumn = MyBase.Columns("Name")
            m_OfficePhoneColumn = MyBase.Columns("OfficePhone")
            m_ReferenceIDColumn = MyBase.Columns("ReferenceID")
            m_TaxNumberColumn = MyBase.Columns("TaxNumber")
            m_VeteranTypeIDColumn = MyBase.Columns("VeteranTypeID")
            m_WagesColumn = MyBase.Columns("Wages")
            m_ZipColumn = MyBase.Columns("Zip")
        End Sub 'InitVars

        Private Sub InitClass()
            ' A Nothing expression makes this a stored column rather than a computed one.
            ' MappingType.Element writes it as a child element when the table is written as XML.
            m_ApplicantIDColumn = New DataColumn("ApplicantID", GetType(Integer), Nothing, MappingType.Element)
            ' Columns get their ordinals in the order they are added here. The ItemArray in the
            ' value-list AddApplicantRow depends on that order, so inserting or moving a column
            ' shifts every later value into the wrong column.
            MyBase.Columns.Add(m_ApplicantIDColumn)
            Me.m_ApplicantIDColumn.AllowDBNull = True
            Me.m_ApplicantIDColumn.Caption = "Applicant"
            ' Defaults fill rows made by NewApplicantRow. The value-list AddApplicantRow sets
            ' every column, so they never show there.
            Me.m_ApplicantIDColumn.DefaultValue = 0
            ' Setting PrimaryKey makes the key column unique and sets AllowDBNull back to False.
            ' The True set two lines above therefore does not survive, and ApplicantID cannot be
            ' null.
            Me.PrimaryKey = New DataColumn() {Me.m_ApplicantIDColumn}
            m_Address1Column = New DataColumn("Address1", GetType(String), Nothing, MappingType.Element)
            MyBase.Columns.Add(m_Address1Column)
            Me.m_Address1Column.AllowDBNull = True
            Me.m_Address1Column.Caption = "Address1"
            Me.m_Address1Column.DefaultValue = String.Empty
            m_Address2Column = New DataColumn("Address2", GetType(String), Nothing, MappingType.Element)
            MyBase.Columns.Add(m_Address2Column)
            Me.m_Address2Column.AllowDBNull = True
            Me.m_Address2Column.Caption = "Address2"
            Me.m_Address2Column.DefaultValue = String.Empty
            m_Address3Column = New DataColumn("Address3", GetType(String), Nothing, MappingType.Element)
            MyBase.Columns.Add(m_Address3Column)
            Me.m_Address3Column.AllowDBNull = True
            Me.m_Address3Column.Caption = "Address3"
            Me.m_Address3Column.DefaultValue = String.Empty
            m_ApplicationDateColumn = New DataColumn("ApplicationDate", GetType(DateTime), Nothing, MappingType.Element)
            MyBase.Columns.Add(m_ApplicationDateColumn)
            Me.m_ApplicationDateColumn.AllowDBNull = True
            Me.m_ApplicationDateColumn.Caption = "Application Date"
            ' DateTime.Now is read once, when the table is built. ApplicationDate, BirthDate and
            ' DateHired keep that moment as their default for the table's whole life. For example,
            ' a table built at 09:00 still gives a row made at 15:00 a BirthDate default of 09:00.
            Me.m_ApplicationDateColumn.DefaultValue = DateTime.Now
            m_BirthDateColumn = New DataColumn("BirthDate", GetType(DateTime), Nothing, MappingType.Element)
            MyBase.Columns.Add(m_BirthDateColumn)
            Me.m_BirthDateColumn.AllowDBNull = True
            Me.m_BirthDateColumn.Caption = "Birth Date"
            Me.m_BirthDateColumn.DefaultValue = DateTime.Now
            m_CellPhoneColumn = New DataColumn("CellPhone", GetType(String), Nothing, MappingType.Element)
            MyBase.Columns.Add(m_CellPhoneColumn)
            Me.m_CellPhoneColumn.AllowDBNull = True
            Me.m_CellPhoneColumn.Caption = "Cell Phone"
            Me.m_CellPhoneColumn.DefaultValue = String.Empty
            m_CityColumn = New DataColumn("City", GetType(String), Nothing, MappingType.Element)
            MyBase.Columns.Add(m_CityColumn)
            Me.m_CityColumn.AllowDBNull = True
            Me.m_CityColumn.Caption = "City"
            Me.m_CityColumn.DefaultValue = String.Empty
            m_CodeIDColumn = New DataColumn("CodeID", GetType(Integer), Nothing, MappingType.Element)
            MyBase.Columns.Add(m_CodeIDColumn)
            Me.m_CodeIDColumn.AllowDBNull = True
            Me.m_CodeIDColumn.Caption = "Code"
            Me.m_CodeIDColumn.DefaultValue = 0
            m_CommentsColumn = New DataColumn("Comments", GetType(String), Nothing, MappingType.Element)
            MyBase.Columns.Add(m_CommentsColumn)
            Me.m_CommentsColumn.AllowDBNull = True
            Me.m_CommentsColumn.Caption = "Comments"
            Me.m_CommentsColumn.DefaultValue = String.Empty
            m_DateHiredColumn = New DataColumn("DateHired", GetType(DateTime), Nothing, MappingType.Element)
            MyBase.Columns.Add(m_DateHiredColumn)
            Me.m_DateHiredColumn.AllowDBNull = True
            Me.m_DateHiredColumn.Caption = "Date Hired"
            Me.m_DateHiredColumn.DefaultValue = DateTime.Now
            m_DateStampColumn = New DataColumn("DateStamp", GetType(DateTime), Nothing, MappingType.Element)
            MyBase.Columns.Add(m_DateStampColumn)
            Me.m_DateStampColumn.AllowDBNull = True
            Me.m_DateStampColumn.Caption = "Date Stamp"
            ' DateStamp starts with the build time like the other date columns. NewApplicantRow
            ' replaces this default before every row it creates.
            Me.m_DateStampColumn.DefaultValue = DateTime.Now
            m_DegreesColumn = New DataColumn("Degrees", GetType(String), Nothing, MappingType.Element)
            MyBase.Columns.Add(m_DegreesColumn)
            Me.m_DegreesColumn.AllowDBNull = True
            Me.m_DegreesColumn.Caption = "Degrees"
            Me.m_DegreesColumn.DefaultValue = String.Empty
            m_DistrictIDColumn = New DataColumn("DistrictID", GetType(Integer), Nothing, MappingType.Element)
            MyBase.Columns.Add(m_DistrictIDColumn)
            Me.m_DistrictIDColumn.AllowDBNull = True
            Me.m_DistrictIDColumn.Caption = "District"
            Me.m_DistrictIDColumn.DefaultValue = 0
            m_EmailColumn = New DataColumn("Email", GetType(String), Nothing, MappingType.Element)
            MyBase.Columns.Add(m_EmailColumn)
            Me.m_EmailColumn.AllowDBNull = True
            Me.m_EmailColumn.Caption = "Email"
            Me.m_EmailColumn.DefaultValue = String.Empty
            m_ExemptionsColumn = New DataColumn("Exemptions", GetType(Integer), Nothing, MappingType.Element)
            MyBase.Columns.Add(m_ExemptionsColumn)
            Me.m_ExemptionsColumn.AllowDBNull = True
            Me.m_ExemptionsColumn.Caption = "Exemptions"
            Me.m_ExemptionsColumn.DefaultValue = 0
            m_FaxPhoneColumn = New DataColumn("FaxPhone", GetType(String), Nothing, MappingType.Element)
            MyBase.Columns.Add(m_FaxPhoneColumn)
            Me.m_FaxPhoneColumn.AllowDBNull = True
            Me.m_FaxPhoneColumn.Caption = "Fax Phone"
            Me.m_FaxPhoneColumn.DefaultValue = String.Empty
            m_FirstNameColumn = New DataColumn("FirstName", GetType(String), Nothing, MappingType.Element)
            MyBase.Columns.Add(m_FirstNameColumn)
            Me.m_FirstNameColumn.AllowDBNull = True
            Me.m_FirstNameColumn.Caption = "First Name"
            Me.m_FirstNameColumn.DefaultValue = String.Empty
            m_GenderTypeIDColumn = New DataColumn("GenderTypeID", GetType(Integer), Nothing, MappingType.Element)
            MyBase.Columns.Add(m_GenderTypeIDColumn)
            Me.m_GenderTypeIDColumn.AllowDBNull = True
            Me.m_GenderTypeIDColumn.Caption = "Gender Type"
            Me.m_GenderTypeIDColumn.DefaultValue = 0
            m_HomePhoneColumn = New DataColumn("HomePhone", GetType(String), Nothing, MappingType.Element)
            MyBase.Columns.Add(m_HomePhoneColumn)
            Me.m_HomePhoneColumn.AllowDBNull = True
            Me.m_HomePhoneColumn.Caption = "Home Phone"
            Me.m_HomePhoneColumn.DefaultValue = String.Empty
            ' IsMobile is the only Boolean column in the table.
            m_IsMobileColumn = New DataColumn("IsMobile", GetType(Boolean), Nothing, MappingType.Element)
            MyBase.Columns.Add(m_IsMobileColumn)
            Me.m_IsMobileColumn.AllowDBNull = True
            Me.m_IsMobileColumn.Caption = "Is Mobile"
            ' The default is the string "False" on a Boolean column. DataColumn converts a default
            ' to the column's type when it is set, so rows hold the Boolean False.
            Me.m_IsMobileColumn.DefaultValue = Boolean.FalseString
            m_LanguagesColumn = New DataColumn("Languages", GetType(String), Nothing, MappingType.Element)
            MyBase.Columns.Add(m_LanguagesColumn)
            Me.m_LanguagesColumn.AllowDBNull = True
            Me.m_LanguagesColumn.Caption = "Languages"
            Me.m_LanguagesColumn.DefaultValue = String.Empty
            m_LastNameColumn = New DataColumn("LastName", GetType(String), Nothing, MappingType.Element)
            MyBase.Columns.Add(m_LastNameColumn)
            Me.m_LastNameColumn.AllowDBNull = True
            Me.m_LastNameColumn.Caption = "Last Name"
            Me.m_LastNameColumn.DefaultValue = String.Empty
            m_MiddleNameColumn = New DataColumn("MiddleName", GetType(String), Nothing, MappingType.Element)
            MyBase.Columns.Add(m_MiddleNameColumn)
            Me.m_MiddleNameColumn.AllowDBNull = True
            Me.m_MiddleNameColumn.Caption = "Middle Name"
            Me.m_MiddleNameColumn.DefaultValue = String.Empty
            m_NameColumn = New DataColumn("Name", GetType(String), Nothing, MappingType.Element)
            MyBase.Columns.Add(m_NameColumn)
            Me.m_NameColumn.AllowDBNull = True
            Me.m_NameColumn.Caption = "Name"
            Me.m_NameColumn.DefaultValue = String.Empty
            m_OfficePhoneColumn = New DataColumn("OfficePhone", GetType(String), Nothing, MappingType.Element)
            MyBase.Columns.Add(m_OfficePhoneColumn)
            Me.m_OfficePhoneColumn.AllowDBNull = True
            Me.m_OfficePhoneColumn.Caption = "Office Phone"
            Me.m_OfficePhoneColumn.DefaultValue = String.Empty
            m_ReferenceIDColumn = New DataColumn("ReferenceID", GetType(Integer), Nothing, MappingType.Element)
            MyBase.Columns.Add(m_ReferenceIDColumn)
            Me.m_ReferenceIDColumn.AllowDBNull = True
            Me.m_ReferenceIDColumn.Caption = "Reference"
            Me.m_ReferenceIDColumn.DefaultValue = 0
            m_TaxNumberColumn = New DataColumn("TaxNumber", GetType(String), Nothing, MappingType.Element)
            MyBase.Columns.Add(m_TaxNumberColumn)
            Me.m_TaxNumberColumn.AllowDBNull = True
            Me.m_TaxNumberColumn.Caption = "Tax Number"
            Me.m_TaxNumberColumn.DefaultValue = String.Empty
            m_VeteranTypeIDColumn = New DataColumn("VeteranTypeID", GetType(Integer), Nothing, MappingType.Element)
            MyBase.Columns.Add(m_VeteranTypeIDColumn)
            Me.m_VeteranTypeIDColumn.AllowDBNull = True
            Me.m_VeteranTypeIDColumn.Caption = "Veteran Type"
            Me.m_VeteranTypeIDColumn.DefaultValue = 0
            m_WagesColumn = New DataColumn("Wages", GetType(Double), Nothing, MappingType.Element)
            MyBase.Columns.Add(m_WagesColumn)
            Me.m_WagesColumn.AllowDBNull = True
            Me.m_WagesColumn.Caption = "Wages"
            ' The zero is converted to Double so the default matches the column's Double type. The
            ' Integer columns above take a plain 0, which already matches their type.
            Me.m_WagesColumn.DefaultValue = CType(0, Double)
            ' Zip, like the phone and TaxNumber columns, is a String column. Values are kept
            ' exactly as entered, leading zeros included.
            m_ZipColumn = New DataColumn("Zip", GetType(String), Nothing, MappingType.Element)
            MyBase.Columns.Add(m_ZipColumn)
            Me.m_ZipColumn.AllowDBNull = True
            Me.m_ZipColumn.Caption = "Zip"
            Me.m_ZipColumn.DefaultValue = String.Empty
        End Sub 'InitClass

        Public Function NewApplicantRow() As ApplicantRow
            ' This changes the column's default for the whole table, not just for one row. A row
            ' made by calling NewRow directly afterwards gets the time of the last NewApplicantRow
            ' call, not its own creation time.
            Me.m_DateStampColumn.DefaultValue = DateTime.Now
            ' The new row is detached. It holds the column defaults and does not count in Count
            ' until AddApplicantRow(row) adds it to Rows.
            Return CType(Me.NewRow(), ApplicantRow)
        End Function 'NewApplicantRow

        ''' <summary>
        ''' Makes NewRow build an ApplicantRow, which the casts in NewApplicantRow and
        ''' AddApplicantRow rely on.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New ApplicantRow(builder)
        End Function 'NewRowFromBuilder

        ''' <summary>
        ''' This must name the same class that NewRowFromBuilder builds, so the base class's idea of
        ''' the row type agrees with the rows it actually gets.
        ''' </summary>
        Protected Overrides Function GetRowType() As Type
            Return GetType(ApplicantRow)
        End Function 'GetRowType

        ''' <summary>
        ''' This override and the three below only forward to the base. RowChanged, RowChanging,
        ''' RowDeleted and RowDeleting are therefore raised exactly as on a plain DataTable.
        ''' </summary>
        Protected Overrides Sub OnRowChanged(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
        End Sub 'OnRowChanged

        Protected Overrides Sub OnRowChanging(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
        End Sub 'OnRowChanging

        Protected Overrides Sub OnRowDeleted(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
        End Sub 'OnRowDeleted

        Protected Overrides Sub OnRowDeleting(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
        End Sub 'OnRowDeleting

        Public Sub RemoveApplicantRow(ByVal row As ApplicantRow)
            ' Rows.Remove takes the row out at once instead of leaving it marked Deleted.
            MyBase.Rows.Remove(row)
        End Sub 'RemoveApplicantRow

        ''' <summary>
        ''' Every column is set from an argument. The Date, Integer, Double and Boolean parameters
        ''' cannot carry a null. The primary key still applies, so the ApplicantID must not match a
        ''' row already in the table.
        ''' </summary>
        Public Overloads Function AddApplicantRow(ByVal ApplicantID As Integer, ByVal Address1 As String, ByVal Address2 As String, ByVal Address3 As String, ByVal ApplicationDate As Date, ByVal BirthDate As Date, ByVal CellPhone As String, ByVal City As String, ByVal CodeID As Integer, ByVal Comments As String, ByVal DateHired As Date, ByVal DateStamp As Date, ByVal Degrees As String, ByVal DistrictID As Integer, ByVal Email As String, ByVal Exemptions As Integer, ByVal FaxPhone As String, ByVal FirstName As String, ByVal GenderTypeID As Integer, ByVal HomePhone As String, ByVal IsMobile As Boolean, ByVal Languages As String, ByVal LastName As String, ByVal MiddleName As String, ByVal Name As String, ByVal OfficePhone As String, ByVal ReferenceID As Integer, ByVal TaxNumber As String, ByVal VeteranTypeID As Integer, ByVal Wages As Double, ByVal Zip As String) As ApplicantRow
            ' NewRow builds an ApplicantRow that starts with the column defaults, and the
            ' ItemArray below then replaces them.
            Dim ApplicantRowRow As ApplicantRow = CType(Me.NewRow(), ApplicantRow)
            ' Values go in the column order of InitClass: ApplicantID first, then the rest in alphabetical order.
            ApplicantRowRow.ItemArray = New Object() {ApplicantID, Address1, Address2, Address3, ApplicationDate, BirthDate, CellPhone, City, CodeID, Comments, DateHired, DateStamp, Degrees, DistrictID, Email, Exemptions, FaxPhone, FirstName, GenderTypeID, HomePhone, IsMobile, Languages, LastName, MiddleName, Name, OfficePhone, ReferenceID, TaxNumber, VeteranTypeID, Wages, Zip}
            ' Uniqueness of the key is checked here, when the row joins Rows. For example, two
            ' calls that both pass ApplicantID 0 add the first row, and the second throws
            ' ConstraintException.
            MyBase.Rows.Add(ApplicantRowRow)
            ' The returned row is the same object now held in Rows, so changes made through it
            ' change the table.
            Return ApplicantRowRow
        End Function 'AddApplicantRow

    End Class 'ApplicantTable

End Namespace
