' Defines a typed table of wage types with an integer WageTypeID key and Description and Name text
' columns, whose rows are WageTypeRow objects. InitClass builds the schema in the parameterless
' constructor and keeps each column in a field, and InitVars rebinds those fields by name after
' Clone. Rows come from NewRowFromBuilder, so the typed indexer, Find and Add members can cast
' base results, and the row-event overrides just pass events to the base.
Option Explicit On 
Option Strict On

Namespace Schema
    ''' <summary>
    ''' Represents the strongly named DataTable class.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerStepThrough()> _
    Public Class WageTypeTable
        Inherits DataTable
        Implements IEnumerable

        Private m_WageTypeIDColumn As DataColumn
        Private m_DescriptionColumn As DataColumn
        Private m_NameColumn As DataColumn

        Friend Sub New()
            MyBase.New("WageTypeTable")
            InitClass()
        End Sub

        ''' <summary>
        ''' Copies only table-level settings, and only where they differ from the owning DataSet,
        ''' which must exist; no columns are created, so the column fields stay Nothing until
        ''' InitVars runs on a table that has them.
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

        <Global.System.ComponentModel.Browsable(False)> _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property


        ''' <summary>
        ''' Default indexer returning a typed row; an index outside 0 to Count - 1 throws from Rows.
        ''' </summary>
        Public Default ReadOnly Property Item(ByVal index As Integer) As WageTypeRow
            Get
                Return CType(Me.Rows(index), WageTypeRow)
            End Get
        End Property

        Friend ReadOnly Property WageTypeIDColumn() As DataColumn
            Get
                Return m_WageTypeIDColumn
            End Get
        End Property

        Friend ReadOnly Property DescriptionColumn() As DataColumn
            Get
                Return m_DescriptionColumn
            End Get
        End Property

        Friend ReadOnly Property NameColumn() As DataColumn
            Get
                Return m_NameColumn
            End Get
        End Property


        Public Sub AddWageTypeRow(ByVal row As WageTypeRow)
            Me.Rows.Add(row)
        End Sub

        ''' <summary>
        ''' Returns Nothing when no row has the given WageTypeID, since Find yields Nothing and the
        ''' cast keeps it.
        ''' </summary>
        Public Function FindByPrimaryKey(ByVal WageTypeID As Integer) As WageTypeRow
            Return CType(Me.Rows.Find(New Object() {WageTypeID}), WageTypeRow)
        End Function

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function

        ''' <summary>
        ''' InitVars must follow the base Clone so the cached fields point at the copy's columns,
        ''' found by name.
        ''' </summary>
        Public Overrides Function Clone() As DataTable
            Dim tbl As WageTypeTable = CType(MyBase.Clone, WageTypeTable)
            tbl.InitVars()
            Return tbl
        End Function

        Protected Overrides Function CreateInstance() As DataTable
            Return New WageTypeTable
        End Function

        Friend Sub InitVars()
            ' These names must match the ones used in InitClass; a name with no matching column
            ' leaves its field Nothing.
            m_WageTypeIDColumn = MyBase.Columns("WageTypeID")
            m_DescriptionColumn = MyBase.Columns("Description")
            m_NameColumn = MyBase.Columns("Name")
        End Sub

        Private Sub InitClass()
            m_WageTypeIDColumn = New DataColumn("WageTypeID", GetType(Integer), Nothing, MappingType.Element)
            MyBase.Columns.Add(m_WageTypeIDColumn)
            ' The PrimaryKey assignment below overrides this and makes WageTypeID non-null and
            ' unique.
            m_WageTypeIDColumn.AllowDBNull = True
            m_WageTypeIDColumn.Caption = "Wage Type"
            ' With a default of 0, rows added without an explicit WageTypeID all share key 0, so
            ' only the first such Add succeeds.
            m_WageTypeIDColumn.DefaultValue = 0
            MyBase.PrimaryKey = New DataColumn() {m_WageTypeIDColumn}
            ' Columns are added in the order WageTypeID, Description, Name, which is the order
            ' AddWageTypeRow fills through ItemArray.
            m_DescriptionColumn = New DataColumn("Description", GetType(String), Nothing, MappingType.Element)
            MyBase.Columns.Add(m_DescriptionColumn)
            m_DescriptionColumn.AllowDBNull = True
            m_DescriptionColumn.Caption = "Description"
            m_DescriptionColumn.DefaultValue = String.Empty
            m_NameColumn = New DataColumn("Name", GetType(String), Nothing, MappingType.Element)
            MyBase.Columns.Add(m_NameColumn)
            m_NameColumn.AllowDBNull = True
            m_NameColumn.Caption = "Name"
            m_NameColumn.DefaultValue = String.Empty
        End Sub

        ''' <summary>
        ''' Returns a detached row holding the defaults; it becomes part of the table only after
        ''' AddWageTypeRow.
        ''' </summary>
        Public Function NewWageTypeRow() As WageTypeRow
            Return CType(Me.NewRow, WageTypeRow)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New WageTypeRow(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            Return GetType(WageTypeRow)
        End Function

        ''' <summary>
        ''' Passes the event to the base unchanged so subscribers still receive it; the three
        ''' overrides below do the same.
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
        ''' Removes the row outright rather than marking it Deleted, and throws if the row is not in
        ''' this table.
        ''' </summary>
        Public Sub RemoveWageTypeRow(ByVal row As WageTypeRow)
            Me.Rows.Remove(row)
        End Sub

        Public Function AddWageTypeRow(ByVal WageTypeID As Integer, ByVal Description As String, ByVal Name As String) As WageTypeRow
            Dim rowWageTypeRow As WageTypeRow = CType(Me.NewRow, WageTypeRow)
            rowWageTypeRow.ItemArray = New Object() {WageTypeID, Description, Name}
            ' Rows.Add enforces the key, so a duplicate WageTypeID throws a ConstraintException.
            Me.Rows.Add(rowWageTypeRow)
            Return rowWageTypeRow
        End Function
    End Class

End Namespace
