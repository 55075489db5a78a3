' Holds county records in a typed DataTable: an integer key, an active flag, a name, a text number
' and a Double tax value, with each row typed as CountyRow. InitClass defines and caches the
' columns when the table is built, and InitVars rebinds the cached fields after Clone. Rows are
' created by NewCountyRow, or from values by AddCountyRow. They are then looked up by key, by
' position or by enumeration.
Option Strict Off
Option Explicit On

Imports System
Imports System.Data

Namespace Schema
    ''' <summary>
    ''' DebuggerStepThrough makes the debugger step over this class's members instead of into them.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> Public Class CountyTable
        Inherits DataTable
        Implements System.Collections.IEnumerable

        ' Members
        Private m_CountyIDColumn As DataColumn
        Private m_IsActiveColumn As DataColumn
        Private m_NameColumn As DataColumn
        Private m_NumberColumn As DataColumn
        Private m_TaxColumn As DataColumn

        ' Constructor
        Friend Sub New()
            MyBase.New("CountyTable")
            InitClass()
        End Sub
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
                Return Me.Rows.Count
            End Get
        End Property

        Public Default ReadOnly Property Item(ByVal index As Integer) As CountyRow
            Get
                ' Position follows Rows order, not CountyID. An index outside 0 to Count - 1
                ' throws, and a row that is deleted but not yet accepted is still returned.
                Return CType(Me.Rows(index), CountyRow)
            End Get
        End Property

        ''' <summary>
        ''' These Friend accessors return the cached fields. On a table made by the copying
        ''' constructor, the fields are Nothing until InitVars is called.
        ''' </summary>
        Friend ReadOnly Property CountyIDColumn() As DataColumn
            Get
                Return m_CountyIDColumn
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
        Friend ReadOnly Property NumberColumn() As DataColumn
            Get
                Return m_NumberColumn
            End Get
        End Property
        Friend ReadOnly Property TaxColumn() As DataColumn
            Get
                Return m_TaxColumn
            End Get
        End Property

        ' Methods
        Public Sub AddCountyRow(ByVal row As CountyRow)
            Me.Rows.Add(row)
        End Sub
        Public Function FindByPrimaryKey(ByVal CountyID As Integer) As CountyRow
            Return CType(Me.Rows.Find(New Object() {CountyID}), CountyRow)
        End Function
        Public Overloads Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            ' Yields untyped DataRow items in Rows order, including rows that are deleted but not
            ' yet accepted. Each item can be cast to CountyRow.
            Return Me.Rows.GetEnumerator
        End Function
        Public Overrides Function Clone() As DataTable
            Dim cln As CountyTable = CType(MyBase.Clone, CountyTable)
            cln.InitVars()
            Return cln
        End Function
        Protected Overrides Function CreateInstance() As DataTable
            ' Lets the base Clone produce a CountyTable rather than a plain DataTable, so the
            ' clone keeps the typed members.
            Return New CountyTable
        End Function
        Friend Sub InitVars()
            m_CountyIDColumn = MyBase.Columns("CountyID")
            m_IsActiveColumn = MyBase.Columns("IsActive")
            m_NameColumn = MyBase.Columns("Name")
            m_NumberColumn = MyBase.Columns("Number")
            m_TaxColumn = MyBase.Columns("Tax")
        End Sub
        Private Sub InitClass()
            m_CountyIDColumn = New DataColumn("CountyID", GetType(System.Int32), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(m_CountyIDColumn)
            m_CountyIDColumn.AllowDBNull = True
            m_CountyIDColumn.Caption = "County"
            m_CountyIDColumn.DefaultValue = 0
            ' The primary key makes CountyID unique and non-null whatever AllowDBNull says. With
            ' the default of 0, only one row can rely on the default ID.
            MyBase.PrimaryKey = New DataColumn() {m_CountyIDColumn}

            m_IsActiveColumn = New DataColumn("IsActive", GetType(System.Boolean), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(m_IsActiveColumn)
            m_IsActiveColumn.AllowDBNull = True
            m_IsActiveColumn.Caption = "Is Active"
            m_IsActiveColumn.DefaultValue = Boolean.FalseString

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

            m_TaxColumn = New DataColumn("Tax", GetType(System.Double), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(m_TaxColumn)
            m_TaxColumn.AllowDBNull = True
            m_TaxColumn.Caption = "Tax"
            ' The Integer 0 is converted to the column's Double type when assigned, so Tax starts
            ' at 0.0.
            m_TaxColumn.DefaultValue = 0
        End Sub
        Public Function NewCountyRow() As CountyRow
            ' NewRow fills in the column defaults and builds the row through NewRowFromBuilder,
            ' which is why the cast holds. The row stays detached until it is passed to
            ' AddCountyRow.
            Return CType(Me.NewRow, CountyRow)
        End Function
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New CountyRow(builder)
        End Function
        Protected Overrides Function GetRowType() As System.Type
            Return GetType(CountyRow)
        End Function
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
        Public Sub RemoveCountyRow(ByVal row As CountyRow)
            ' Rows.Remove detaches the row at once rather than marking it Deleted, so GetChanges
            ' will not report the removal as a deletion.
            Me.Rows.Remove(row)
        End Sub
        Public Function AddCountyRow(ByVal CountyID As Integer, ByVal IsActive As Boolean, ByVal Name As String, ByVal Number As String, ByVal Tax As Double) As CountyRow
            Dim rowCountyRow As CountyRow = CType(Me.NewRow, CountyRow)
            ' Values land by position in InitClass order. For example, AddCountyRow(12, True,
            ' "North", "012", 0.05) gives CountyID 12, IsActive True, Name "North", Number "012"
            ' and Tax 0.05.
            rowCountyRow.ItemArray = New Object() {CountyID, IsActive, Name, Number, Tax}
            ' A CountyID that is already present makes Rows.Add throw a constraint error, so no
            ' row is added or returned.
            Me.Rows.Add(rowCountyRow)
            Return rowCountyRow
        End Function

    End Class

End Namespace
