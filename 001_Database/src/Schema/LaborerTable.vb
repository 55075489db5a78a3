' Holds laborers in memory as a typed DataTable with an integer key and a name. The parameterless
' constructor builds the schema once in InitClass and keeps each column in a field. InitVars
' re-reads those fields by name for a clone or a table built by the copy constructor, so column
' names must match in both methods. NewRowFromBuilder makes every row a LaborerRow, which the
' typed add, find and indexer members rely on when they cast.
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
    Public Class LaborerTable
        Inherits DataTable
        Implements IEnumerable

        ''' <summary>
        ''' Column fields hold references into this table's Columns collection and are refreshed by
        ''' InitVars whenever the columns are replaced.
        ''' </summary>
        Private m_LaborerIDColumn As DataColumn
        Private m_NameColumn As DataColumn

        Friend Sub New()
            MyBase.New("LaborerTable")
            InitClass()
        End Sub 'New

        ''' <summary>
        ''' Copies settings from a table that must sit in a DataSet. Case sensitivity, locale and
        ''' namespace are copied only if they differ from the DataSet's values. No columns are
        ''' added, so InitVars must run after columns exist.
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
                Return MyBase.Rows.Count
            End Get
        End Property 'Count

        Default Public ReadOnly Property Item(ByVal index As Integer) As LaborerRow
            Get
                ' Index runs from 0 to Count - 1; any other value throws IndexOutOfRangeException.
                Return CType(MyBase.Rows(index), LaborerRow)
            End Get
        End Property 'Item

        Friend ReadOnly Property LaborerIDColumn() As DataColumn
            Get
                Return m_LaborerIDColumn
            End Get
        End Property 'LaborerIDColumn

        Friend ReadOnly Property NameColumn() As DataColumn
            Get
                Return m_NameColumn
            End Get
        End Property 'NameColumn

        Public Overloads Sub AddLaborerRow(ByVal row As LaborerRow)
            ' The row must come from this table's NewRow; a row already in another table is
            ' rejected with an ArgumentException.
            MyBase.Rows.Add(row)
        End Sub 'AddLaborerRow

        Public Function FindByPrimaryKey(ByVal LaborerID As Integer) As LaborerRow
            ' Finds by the LaborerID key; an unknown ID yields Nothing instead of an exception.
            Return CType(MyBase.Rows.Find(New Object() {LaborerID}), LaborerRow)
        End Function 'FindByPrimaryKey

        Public Overloads Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return MyBase.Rows.GetEnumerator()
        End Function 'GetEnumerator

        Public Overrides Function Clone() As DataTable
            Dim cln As LaborerTable = CType(MyBase.Clone(), LaborerTable)
            ' Needed because the base Clone replaces the columns made by CreateInstance's
            ' InitClass, so the fields must be bound again by name.
            cln.InitVars()
            Return cln
        End Function 'Clone

        Protected Overrides Function CreateInstance() As DataTable
            Return New LaborerTable()
        End Function 'CreateInstance

        Friend Sub InitVars()
            m_LaborerIDColumn = MyBase.Columns("LaborerID")
            m_NameColumn = MyBase.Columns("Name")
        End Sub 'InitVars

        Private Sub InitClass()
            m_LaborerIDColumn = New DataColumn("LaborerID", GetType(Integer), Nothing, MappingType.Element)
            MyBase.Columns.Add(m_LaborerIDColumn)
            ' Setting PrimaryKey below turns AllowDBNull back off and makes the ID unique, so the
            ' default 0 can be held by only one row.
            Me.m_LaborerIDColumn.AllowDBNull = True
            Me.m_LaborerIDColumn.Caption = "Laborer"
            Me.m_LaborerIDColumn.DefaultValue = 0
            ' MyBase.PrimaryKey is the same property the other tables set through Me.
            MyBase.PrimaryKey = New DataColumn() {m_LaborerIDColumn}
            m_NameColumn = New DataColumn("Name", GetType(String), Nothing, MappingType.Element)
            MyBase.Columns.Add(m_NameColumn)
            Me.m_NameColumn.AllowDBNull = True
            Me.m_NameColumn.Caption = "Name"
            Me.m_NameColumn.DefaultValue = String.Empty
        End Sub 'InitClass

        Public Function NewLaborerRow() As LaborerRow
            Return CType(Me.NewRow(), LaborerRow)
        End Function 'NewLaborerRow

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New LaborerRow(builder)
        End Function 'NewRowFromBuilder

        Protected Overrides Function GetRowType() As Type
            Return GetType(LaborerRow)
        End Function 'GetRowType

        Protected Overrides Sub OnRowChanged(ByVal e As DataRowChangeEventArgs)
            ' Passes straight to the base so handlers for row events still fire.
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

        Public Sub RemoveLaborerRow(ByVal row As LaborerRow)
            ' Takes the row out immediately; no Deleted state remains to track.
            MyBase.Rows.Remove(row)
        End Sub 'RemoveLaborerRow

        Public Overloads Function AddLaborerRow(ByVal LaborerID As Integer, ByVal Name As String) As LaborerRow
            Dim LaborerRowRow As LaborerRow = CType(Me.NewRow(), LaborerRow)
            ' Fills LaborerID then Name, matching InitClass order; (12, "B") becomes ID 12 and
            ' Name "B", and Add fails if ID 12 is already present.
            LaborerRowRow.ItemArray = New Object() {LaborerID, Name}
            MyBase.Rows.Add(LaborerRowRow)
            Return LaborerRowRow
        End Function 'AddLaborerRow

    End Class 'LaborerTable

End Namespace
