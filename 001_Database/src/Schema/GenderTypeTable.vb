' Holds gender types in memory as a typed DataTable with an integer key column and a name column.
' The parameterless constructor builds the schema in InitClass and caches each column in a field.
' Clone and the copy constructor depend on InitVars to rebind those fields by column name, so the
' names in InitClass and InitVars must stay in step. Rows are created as GenderTypeRow through
' NewRowFromBuilder, which DataTable calls from NewRow, so the add, find and indexer members can
' cast base rows to that type.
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
    Public Class GenderTypeTable
        Inherits DataTable
        Implements IEnumerable

        ''' <summary>
        ''' Cached column references. They point at columns in this table's own collection only
        ''' after InitClass or InitVars has run.
        ''' </summary>
        Private m_GenderTypeIDColumn As DataColumn
        Private m_NameColumn As DataColumn

        Friend Sub New()
            MyBase.New("GenderTypeTable")
            InitClass()
        End Sub 'New

        ''' <summary>
        ''' Copies table-level settings from another table, taking CaseSensitive, Locale and
        ''' Namespace only where they differ from that table's DataSet, so inherited values stay
        ''' inherited. It reads table.DataSet, so the source must belong to a DataSet. It adds no
        ''' columns and sets no key, so the column fields stay Nothing until InitVars runs.
        ''' </summary>
        Friend Sub New(ByVal table As DataTable)
            MyBase.New(table.TableName)
            If table.CaseSensitive <> table.DataSet.CaseSensitive Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            ' Locales are compared by their culture name text, so two different objects that are
            ' both en-US count as equal.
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
                Return MyBase.Rows.Count
            End Get
        End Property 'Count

        Default Public ReadOnly Property Item(ByVal index As Integer) As GenderTypeRow
            Get
                ' Throws IndexOutOfRangeException for an index outside 0 to Count - 1.
                Return CType(MyBase.Rows(index), GenderTypeRow)
            End Get
        End Property 'Item

        Friend ReadOnly Property GenderTypeIDColumn() As DataColumn
            Get
                Return m_GenderTypeIDColumn
            End Get
        End Property 'GenderTypeIDColumn

        Friend ReadOnly Property NameColumn() As DataColumn
            Get
                Return m_NameColumn
            End Get
        End Property 'NameColumn

        Public Overloads Sub AddGenderTypeRow(ByVal row As GenderTypeRow)
            MyBase.Rows.Add(row)
        End Sub 'AddGenderTypeRow

        Public Function FindByPrimaryKey(ByVal GenderTypeID As Integer) As GenderTypeRow
            ' Rows.Find searches on the primary key set in InitClass and returns Nothing when no
            ' row matches; the cast passes that Nothing through.
            Return CType(MyBase.Rows.Find(New Object() {GenderTypeID}), GenderTypeRow)
        End Function 'FindByPrimaryKey

        Public Overloads Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return MyBase.Rows.GetEnumerator()
        End Function 'GetEnumerator

        Public Overrides Function Clone() As DataTable
            ' The base Clone creates the new table through CreateInstance and copies the schema
            ' into it, so InitVars re-reads the column fields to point at the clone's own columns.
            Dim cln As GenderTypeTable = CType(MyBase.Clone(), GenderTypeTable)
            cln.InitVars()
            Return cln
        End Function 'Clone

        Protected Overrides Function CreateInstance() As DataTable
            Return New GenderTypeTable()
        End Function 'CreateInstance

        Friend Sub InitVars()
            m_GenderTypeIDColumn = MyBase.Columns("GenderTypeID")
            m_NameColumn = MyBase.Columns("Name")
        End Sub 'InitVars

        Private Sub InitClass()
            m_GenderTypeIDColumn = New DataColumn("GenderTypeID", GetType(Integer), Nothing, MappingType.Element)
            MyBase.Columns.Add(m_GenderTypeIDColumn)
            ' The PrimaryKey assignment below makes this column non-null and unique. With
            ' DefaultValue 0, two rows added without an ID both get 0, and the second Rows.Add
            ' raises a ConstraintException.
            Me.m_GenderTypeIDColumn.AllowDBNull = True
            Me.m_GenderTypeIDColumn.Caption = "Gender Type"
            Me.m_GenderTypeIDColumn.DefaultValue = 0
            Me.PrimaryKey = New DataColumn() {Me.m_GenderTypeIDColumn}
            m_NameColumn = New DataColumn("Name", GetType(String), Nothing, MappingType.Element)
            MyBase.Columns.Add(m_NameColumn)
            Me.m_NameColumn.AllowDBNull = True
            Me.m_NameColumn.Caption = "Name"
            Me.m_NameColumn.DefaultValue = String.Empty
        End Sub 'InitClass

        Public Function NewGenderTypeRow() As GenderTypeRow
            Return CType(Me.NewRow(), GenderTypeRow)
        End Function 'NewGenderTypeRow

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New GenderTypeRow(builder)
        End Function 'NewRowFromBuilder

        Protected Overrides Function GetRowType() As Type
            Return GetType(GenderTypeRow)
        End Function 'GetRowType

        Protected Overrides Sub OnRowChanged(ByVal e As DataRowChangeEventArgs)
            ' Only forwards to the base so RowChanged handlers still fire; logic added here would
            ' run on every row change, including those made by AddGenderTypeRow.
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

        Public Sub RemoveGenderTypeRow(ByVal row As GenderTypeRow)
            ' Rows.Remove detaches the row at once instead of marking it Deleted, so no deleted
            ' row is left for change tracking.
            MyBase.Rows.Remove(row)
        End Sub 'RemoveGenderTypeRow

        Public Overloads Function AddGenderTypeRow(ByVal GenderTypeID As Integer, ByVal Name As String) As GenderTypeRow
            Dim GenderTypeRowRow As GenderTypeRow = CType(Me.NewRow(), GenderTypeRow)
            ' Values are placed in InitClass column order, ID then Name. For example, (3, "A")
            ' gives GenderTypeID 3 and Name "A", and Rows.Add rejects the row if key 3 already
            ' exists.
            GenderTypeRowRow.ItemArray = New Object() {GenderTypeID, Name}
            MyBase.Rows.Add(GenderTypeRowRow)
            Return GenderTypeRowRow
        End Function 'AddGenderTypeRow

    End Class 'GenderTypeTable

End Namespace
