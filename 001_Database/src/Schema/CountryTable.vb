' Holds country records in a typed DataTable with an integer key, a code, an active flag, a name
' and a short name, and types each row as CountryRow. The parameterless constructor builds the
' columns in InitClass and caches them in fields, and Clone rebinds those fields through InitVars.
' Rows come from NewCountryRow or are built from values by AddCountryRow. They are read back by
' key, by position or by enumeration.
Option Strict Off
Option Explicit On

Imports System
Imports System.Data

Namespace Schema
    <System.Diagnostics.DebuggerStepThrough()> Public Class CountryTable
        Inherits DataTable
        Implements System.Collections.IEnumerable

        ' Members
        Private m_CountryIDColumn As DataColumn
        Private m_CodeColumn As DataColumn
        Private m_IsActiveColumn As DataColumn
        Private m_NameColumn As DataColumn
        Private m_ShortNameColumn As DataColumn

        ' Constructor
        Friend Sub New()
            MyBase.New("CountryTable")
            InitClass()
        End Sub
        ''' <summary>
        ''' Takes over only table-level settings. Case sensitivity, locale and namespace are copied
        ''' only when they differ from the source's DataSet, so a value equal to the DataSet's stays
        ''' inherited. The source must belong to a DataSet, because each check reads table.DataSet.
        ''' No columns or key are created, so the column fields stay Nothing until InitVars runs.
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
        End Sub

        ' Properties
        <System.ComponentModel.Browsable(False)> _
        Public ReadOnly Property Count() As Integer
            Get
                ' Includes rows that are marked Deleted but not yet accepted, so the count can
                ' exceed the number of live countries.
                Return Me.Rows.Count
            End Get
        End Property

        Public Default ReadOnly Property Item(ByVal index As Integer) As CountryRow
            Get
                Return CType(Me.Rows(index), CountryRow)
            End Get
        End Property

        Friend ReadOnly Property CountryIDColumn() As DataColumn
            Get
                Return m_CountryIDColumn
            End Get
        End Property
        Friend ReadOnly Property CodeColumn() As DataColumn
            Get
                Return m_CodeColumn
            End Get
        End Property
        Friend ReadOnly Property IsActiveColumn() As DataColumn
            Get
                Return m_IsActiveColumn
            End Get
        End Property
        Friend ReadOnly Property NameColumn() As DataColumn
            Get
                Return m_NameColumn
            End Get
        End Property
        Friend ReadOnly Property ShortNameColumn() As DataColumn
            Get
                Return m_ShortNameColumn
            End Get
        End Property

        ' Methods
        Public Sub AddCountryRow(ByVal row As CountryRow)
            Me.Rows.Add(row)
        End Sub
        Public Function FindByPrimaryKey(ByVal CountryID As Integer) As CountryRow
            ' Searches the primary-key index. An unknown ID gives Nothing, which CType passes
            ' through, so callers must check for it.
            Return CType(Me.Rows.Find(New Object() {CountryID}), CountryRow)
        End Function
        Public Overloads Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        Public Overrides Function Clone() As DataTable
            ' The base Clone creates the copy through CreateInstance and copies the schema.
            ' InitVars then points the clone's fields at the columns the clone actually holds.
            Dim cln As CountryTable = CType(MyBase.Clone, CountryTable)
            cln.InitVars()
            Return cln
        End Function
        Protected Overrides Function CreateInstance() As DataTable
            Return New CountryTable
        End Function
        Friend Sub InitVars()
            ' Columns(name) returns Nothing for an unknown name, so a missing column leaves its
            ' field Nothing instead of throwing.
            m_CountryIDColumn = MyBase.Columns("CountryID")
            m_CodeColumn = MyBase.Columns("Code")
            m_IsActiveColumn = MyBase.Columns("IsActive")
            m_NameColumn = MyBase.Columns("Name")
            m_ShortNameColumn = MyBase.Columns("ShortName")
        End Sub
        Private Sub InitClass()
            m_CountryIDColumn = New DataColumn("CountryID", GetType(System.Int32), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(m_CountryIDColumn)
            m_CountryIDColumn.AllowDBNull = True
            m_CountryIDColumn.Caption = "Country"
            m_CountryIDColumn.DefaultValue = 0
            ' Making CountryID the primary key adds a unique constraint and forbids nulls, despite
            ' the AllowDBNull setting above. With the default of 0, a second row added without an
            ' explicit ID collides with the first.
            MyBase.PrimaryKey = New DataColumn() {m_CountryIDColumn}

            m_CodeColumn = New DataColumn("Code", GetType(System.String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(m_CodeColumn)
            m_CodeColumn.AllowDBNull = True
            m_CodeColumn.Caption = "Code"
            m_CodeColumn.DefaultValue = String.Empty

            m_IsActiveColumn = New DataColumn("IsActive", GetType(System.Boolean), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(m_IsActiveColumn)
            m_IsActiveColumn.AllowDBNull = True
            m_IsActiveColumn.Caption = "Is Active"
            ' The Boolean.FalseString text is converted to the column's Boolean type when
            ' assigned, so new rows start with IsActive False.
            m_IsActiveColumn.DefaultValue = Boolean.FalseString

            m_NameColumn = New DataColumn("Name", GetType(System.String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(m_NameColumn)
            m_NameColumn.AllowDBNull = True
            m_NameColumn.Caption = "Name"
            m_NameColumn.DefaultValue = String.Empty

            m_ShortNameColumn = New DataColumn("ShortName", GetType(System.String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(m_ShortNameColumn)
            m_ShortNameColumn.AllowDBNull = True
            m_ShortNameColumn.Caption = "Short Name"
            m_ShortNameColumn.DefaultValue = String.Empty
        End Sub
        Public Function NewCountryRow() As CountryRow
            Return CType(Me.NewRow, CountryRow)
        End Function
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New CountryRow(builder)
        End Function
        Protected Overrides Function GetRowType() As System.Type
            Return GetType(CountryRow)
        End Function
        Protected Overrides Sub OnRowChanged(ByVal e As DataRowChangeEventArgs)
            ' These overrides only forward to the base, which raises the RowChanged, RowChanging,
            ' RowDeleted and RowDeleting events. Any added logic must keep the base call.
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
        Public Sub RemoveCountryRow(ByVal row As CountryRow)
            Me.Rows.Remove(row)
        End Sub
        Public Function AddCountryRow(ByVal CountryID As Integer, ByVal Code As String, ByVal IsActive As Boolean, ByVal Name As String, ByVal ShortName As String) As CountryRow
            Dim rowCountryRow As CountryRow = CType(Me.NewRow, CountryRow)
            ' ItemArray fills the columns by position in InitClass order. For example,
            ' AddCountryRow(7, "AT", True, "Austria", "Aut") sets CountryID 7, Code "AT", IsActive
            ' True, Name "Austria" and ShortName "Aut".
            rowCountryRow.ItemArray = New Object() {CountryID, Code, IsActive, Name, ShortName}
            Me.Rows.Add(rowCountryRow)
            Return rowCountryRow
        End Function

    End Class

End Namespace
