' Holds locations in memory as a typed DataTable of fourteen columns: an integer key, company and
' country ids, and text for addresses, phones, fax, locality, names, postal code and territory.
' InitClass creates every column with a default of 0 or an empty string and keeps each in a field;
' InitVars rebinds those fields by name after Clone or the copy constructor. NewRowFromBuilder
' makes every created row a LocationRow. AddLocationRow depends on ItemArray order matching the
' column order in InitClass, so adding, removing or reordering a column means changing InitClass,
' InitVars and that method together.
Imports System
Imports System.Xml.XPath
Imports System.Xml.Serialization
Imports System.ComponentModel
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Data
Imports System.Data.SqlTypes
Imports System.Collections.Generic

Namespace Schema

    <DebuggerStepThrough()> _
    Public Class LocationTable
        Inherits DataTable
        Implements IEnumerable

        ''' <summary>
        ''' Each field mirrors one column created in InitClass; all fourteen are Nothing until
        ''' InitClass or InitVars sets them.
        ''' </summary>
        Private m_LocationIDColumn As DataColumn
        Private m_Address1Column As DataColumn
        Private m_Address2Column As DataColumn
        Private m_Address3Column As DataColumn
        Private m_CompanyIDColumn As DataColumn
        Private m_CountryIDColumn As DataColumn
        Private m_FaxNumberColumn As DataColumn
        Private m_LocalityColumn As DataColumn
        Private m_NameColumn As DataColumn
        Private m_Phone1Column As DataColumn
        Private m_Phone2Column As DataColumn
        Private m_PostalCodeColumn As DataColumn
        Private m_ShortNameColumn As DataColumn
        Private m_TerritoryColumn As DataColumn

        Friend Sub New()
            MyBase.New("LocationTable")
            InitClass()
        End Sub 'New

        ''' <summary>
        ''' Builds a table that shares another table's settings but not its columns. CaseSensitive,
        ''' Locale and Namespace are taken only where the source overrides its DataSet, and Prefix,
        ''' MinimumCapacity and DisplayExpression are always copied. The source must belong to a
        ''' DataSet, and no primary key is set here.
        ''' </summary>
        Friend Sub New(ByVal table As DataTable)
            MyBase.New(table.TableName)
            If table.CaseSensitive <> table.DataSet.CaseSensitive Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            If table.Locale.ToString <> table.DataSet.Locale.ToString Then
                Me.Locale = table.Locale
            End If
            If table.Namespace <> table.DataSet.Namespace Then
                Me.Namespace = table.Namespace
            End If
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
            Me.DisplayExpression = table.DisplayExpression
        End Sub 'New

        <Browsable(False)> _
        Public ReadOnly Property Count() As Integer
            Get
                ' Counts all rows in Rows, including unaccepted Deleted ones.
                Return MyBase.Rows.Count
            End Get
        End Property 'Count

        Default Public ReadOnly Property Item(ByVal index As Integer) As LocationRow
            Get
                ' Throws IndexOutOfRangeException for an index outside 0 to Count - 1.
                Return CType(MyBase.Rows(index), LocationRow)
            End Get
        End Property 'Item

        Friend ReadOnly Property LocationIDColumn() As DataColumn
            Get
                Return m_LocationIDColumn
            End Get
        End Property 'LocationIDColumn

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

        Friend ReadOnly Property CompanyIDColumn() As DataColumn
            Get
                Return m_CompanyIDColumn
            End Get
        End Property 'CompanyIDColumn

        Friend ReadOnly Property CountryIDColumn() As DataColumn
            Get
                Return m_CountryIDColumn
            End Get
        End Property 'CountryIDColumn

        Friend ReadOnly Property FaxNumberColumn() As DataColumn
            Get
                Return m_FaxNumberColumn
            End Get
        End Property 'FaxNumberColumn

        Friend ReadOnly Property LocalityColumn() As DataColumn
            Get
                Return m_LocalityColumn
            End Get
        End Property 'LocalityColumn

        Friend ReadOnly Property NameColumn() As DataColumn
            Get
                Return m_NameColumn
            End Get
        End Property 'NameColumn

        Friend ReadOnly Property Phone1Column() As DataColumn
            Get
                Return m_Phone1Column
            End Get
        End Property 'Phone1Column

        Friend ReadOnly Property Phone2Column() As DataColumn
            Get
                Return m_Phone2Column
            End Get
        End Property 'Phone2Column

        Friend ReadOnly Property PostalCodeColumn() As DataColumn
            Get
                Return m_PostalCodeColumn
            End Get
        End Property 'PostalCodeColumn

        Friend ReadOnly Property ShortNameColumn() As DataColumn
            Get
                Return m_ShortNameColumn
            End Get
        End Property 'ShortNameColumn

        Friend ReadOnly Property TerritoryColumn() As DataColumn
            Get
                Return m_TerritoryColumn
            End Get
        End Property 'TerritoryColumn

        Public Overloads Sub AddLocationRow(ByVal row As LocationRow)
            ' Accepts only a detached row made by this table's NewRow; the key must be unique or
            ' Rows.Add throws a ConstraintException.
            MyBase.Rows.Add(row)
        End Sub 'AddLocationRow

        Public Function FindByPrimaryKey(ByVal LocationID As Integer) As LocationRow
            ' Looks up by LocationID through the primary key; an unknown ID returns Nothing.
            Return CType(MyBase.Rows.Find(New Object() {LocationID}), LocationRow)
        End Function 'FindByPrimaryKey

        Public Overloads Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return MyBase.Rows.GetEnumerator()
        End Function 'GetEnumerator

        Public Overrides Function Clone() As DataTable
            ' The base Clone copies the fourteen columns into the instance from CreateInstance;
            ' InitVars then rebinds each field to the copied column of the same name.
            Dim cln As LocationTable = CType(MyBase.Clone(), LocationTable)
            cln.InitVars()
            Return cln
        End Function 'Clone

        Protected Overrides Function CreateInstance() As DataTable
            Return New LocationTable()
        End Function 'CreateInstance

        Friend Sub InitVars()
            ' Looks up by name, so a name that does not match InitClass leaves that field Nothing
            ' without any error.
            m_LocationIDColumn = MyBase.Columns("LocationID")
            m_Address1Column = MyBase.Columns("Address1")
            m_Address2Column = MyBase.Columns("Address2")
            m_Address3Column = MyBase.Columns("Address3")
            m_CompanyIDColumn = MyBase.Columns("CompanyID")
            m_CountryIDColumn = MyBase.Columns("CountryID")
            m_FaxNumberColumn = MyBase.Columns("FaxNumber")
            m_LocalityColumn = MyBase.Columns("Locality")
            m_NameColumn = MyBase.Columns("Name")
            m_Phone1Column = MyBase.Columns("Phone1")
            m_Phone2Column = MyBase.Columns("Phone2")
            m_PostalCodeColumn = MyBase.Columns("PostalCode")
            m_ShortNameColumn = MyBase.Columns("ShortName")
            m_TerritoryColumn = MyBase.Columns("Territory")
        End Sub 'InitVars

        Private Sub InitClass()
            m_LocationIDColumn = New DataColumn("LocationID", GetType(Integer), Nothing, MappingType.Element)
            MyBase.Columns.Add(m_LocationIDColumn)
            ' The PrimaryKey assignment below makes LocationID non-null and unique; because the
            ' default is 0, only one row can keep the default ID.
            Me.m_LocationIDColumn.AllowDBNull = True
            Me.m_LocationIDColumn.Caption = "Location"
            Me.m_LocationIDColumn.DefaultValue = 0
            Me.PrimaryKey = New DataColumn() {Me.m_LocationIDColumn}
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
            ' Stores a plain integer; this table defines no relation or constraint tying CompanyID
            ' or CountryID to another table.
            m_CompanyIDColumn = New DataColumn("CompanyID", GetType(Integer), Nothing, MappingType.Element)
            MyBase.Columns.Add(m_CompanyIDColumn)
            Me.m_CompanyIDColumn.AllowDBNull = True
            Me.m_CompanyIDColumn.Caption = "Company"
            Me.m_CompanyIDColumn.DefaultValue = 0
            m_CountryIDColumn = New DataColumn("CountryID", GetType(Integer), Nothing, MappingType.Element)
            MyBase.Columns.Add(m_CountryIDColumn)
            Me.m_CountryIDColumn.AllowDBNull = True
            Me.m_CountryIDColumn.Caption = "Country"
            Me.m_CountryIDColumn.DefaultValue = 0
            ' Text columns default to String.Empty, so a new row's fax, phone and address fields
            ' read as an empty string, not DBNull.
            m_FaxNumberColumn = New DataColumn("FaxNumber", GetType(String), Nothing, MappingType.Element)
            MyBase.Columns.Add(m_FaxNumberColumn)
            Me.m_FaxNumberColumn.AllowDBNull = True
            Me.m_FaxNumberColumn.Caption = "Fax Number"
            Me.m_FaxNumberColumn.DefaultValue = String.Empty
            m_LocalityColumn = New DataColumn("Locality", GetType(String), Nothing, MappingType.Element)
            MyBase.Columns.Add(m_LocalityColumn)
            Me.m_LocalityColumn.AllowDBNull = True
            Me.m_LocalityColumn.Caption = "Locality"
            Me.m_LocalityColumn.DefaultValue = String.Empty
            m_NameColumn = New DataColumn("Name", GetType(String), Nothing, MappingType.Element)
            MyBase.Columns.Add(m_NameColumn)
            Me.m_NameColumn.AllowDBNull = True
            Me.m_NameColumn.Caption = "Name"
            Me.m_NameColumn.DefaultValue = String.Empty
            m_Phone1Column = New DataColumn("Phone1", GetType(String), Nothing, MappingType.Element)
            MyBase.Columns.Add(m_Phone1Column)
            Me.m_Phone1Column.AllowDBNull = True
            Me.m_Phone1Column.Caption = "Phone1"
            Me.m_Phone1Column.DefaultValue = String.Empty
            m_Phone2Column = New DataColumn("Phone2", GetType(String), Nothing, MappingType.Element)
            MyBase.Columns.Add(m_Phone2Column)
            Me.m_Phone2Column.AllowDBNull = True
            Me.m_Phone2Column.Caption = "Phone2"
            Me.m_Phone2Column.DefaultValue = String.Empty
            m_PostalCodeColumn = New DataColumn("PostalCode", GetType(String), Nothing, MappingType.Element)
            MyBase.Columns.Add(m_PostalCodeColumn)
            Me.m_PostalCodeColumn.AllowDBNull = True
            Me.m_PostalCodeColumn.Caption = "Postal Code"
            Me.m_PostalCodeColumn.DefaultValue = String.Empty
            m_ShortNameColumn = New DataColumn("ShortName", GetType(String), Nothing, MappingType.Element)
            MyBase.Columns.Add(m_ShortNameColumn)
            Me.m_ShortNameColumn.AllowDBNull = True
            Me.m_ShortNameColumn.Caption = "Short Name"
            Me.m_ShortNameColumn.DefaultValue = String.Empty
            m_TerritoryColumn = New DataColumn("Territory", GetType(String), Nothing, MappingType.Element)
            MyBase.Columns.Add(m_TerritoryColumn)
            Me.m_TerritoryColumn.AllowDBNull = True
            Me.m_TerritoryColumn.Caption = "Territory"
            Me.m_TerritoryColumn.DefaultValue = String.Empty
        End Sub 'InitClass

        Public Function NewLocationRow() As LocationRow
            ' The returned row is detached and holds the defaults; it joins the table only through
            ' AddLocationRow(row).
            Return CType(Me.NewRow(), LocationRow)
        End Function 'NewLocationRow

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New LocationRow(builder)
        End Function 'NewRowFromBuilder

        Protected Overrides Function GetRowType() As Type
            Return GetType(LocationRow)
        End Function 'GetRowType

        Protected Overrides Sub OnRowChanged(ByVal e As DataRowChangeEventArgs)
            ' Forwards to the base so RowChanged handlers fire as usual.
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

        Public Sub RemoveLocationRow(ByVal row As LocationRow)
            ' Removes and detaches the row at once, so no deleted-row state remains.
            MyBase.Rows.Remove(row)
        End Sub 'RemoveLocationRow

        Public Overloads Function AddLocationRow(ByVal LocationID As Integer, ByVal Address1 As String, ByVal Address2 As String, ByVal Address3 As String, ByVal CompanyID As Integer, ByVal CountryID As Integer, ByVal FaxNumber As String, ByVal Locality As String, ByVal Name As String, ByVal Phone1 As String, ByVal Phone2 As String, ByVal PostalCode As String, ByVal ShortName As String, ByVal Territory As String) As LocationRow
            Dim LocationRowRow As LocationRow = CType(Me.NewRow(), LocationRow)
            ' Values must follow InitClass order. CompanyID and CountryID are both Integer, so
            ' passing (…, 2, 5, …) in the wrong order stores country 2 and company 5 without any
            ' error. Likewise, the eleven text arguments can shift silently if they are reordered.
            LocationRowRow.ItemArray = New Object() {LocationID, Address1, Address2, Address3, CompanyID, CountryID, FaxNumber, Locality, Name, Phone1, Phone2, PostalCode, ShortName, Territory}
            ' Rows.Add enforces the unique key, so a second call with the same LocationID throws
            ' and the row stays detached.
            MyBase.Rows.Add(LocationRowRow)
            Return LocationRowRow
        End Function 'AddLocationRow

    End Class 'LocationTable

End Namespace
