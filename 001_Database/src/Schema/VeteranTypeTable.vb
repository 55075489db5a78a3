' Defines a typed DataTable of veteran types, with an integer VeteranTypeID key and a Name. The
' parameterless constructor builds both columns in InitClass and keeps them in fields, which
' InitVars rebinds by name after Clone. The copy constructor adds no columns, so those fields stay
' Nothing until InitVars runs. Rows are created as VeteranTypeRow by the NewRowFromBuilder
' override and looked up by key through FindByPrimaryKey. With no date column, NewVeteranTypeRow
' needs no default refresh before NewRow.
Imports System.Xml.XPath
Imports System.Xml.Serialization
Imports System.ComponentModel
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Data.SqlTypes

Namespace Schema

    <DebuggerStepThrough()> _
    Public Class VeteranTypeTable
        Inherits DataTable
        Implements IEnumerable

        ''' <summary>
        ''' Cached column references, valid only while they point at this table's own columns.
        ''' </summary>
        Private m_VeteranTypeIDColumn As DataColumn
        Private m_NameColumn As DataColumn

        Friend Sub New()
            MyBase.New("VeteranTypeTable")
            InitClass()
        End Sub 'New

        ''' <summary>
        ''' Copies only table settings. CaseSensitive, Locale and Namespace are taken only where the
        ''' source differs from its DataSet. The source must be in a DataSet, because table.DataSet
        ''' is read unchecked.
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
                ' Counts rows still marked Deleted until their changes are accepted.
                Return MyBase.Rows.Count
            End Get
        End Property 'Count

        Default Public ReadOnly Property Item(ByVal index As Integer) As VeteranTypeRow
            Get
                ' An index outside 0 to Count - 1 throws.
                Return CType(MyBase.Rows(index), VeteranTypeRow)
            End Get
        End Property 'Item

        Friend ReadOnly Property VeteranTypeIDColumn() As DataColumn
            Get
                Return m_VeteranTypeIDColumn
            End Get
        End Property 'VeteranTypeIDColumn

        Friend ReadOnly Property NameColumn() As DataColumn
            Get
                Return m_NameColumn
            End Get
        End Property 'NameColumn

        Public Overloads Sub AddVeteranTypeRow(ByVal row As VeteranTypeRow)
            ' Rows.Add throws when the row belongs to another table or its VeteranTypeID is
            ' already present.
            MyBase.Rows.Add(row)
        End Sub 'AddVeteranTypeRow

        ''' <summary>
        ''' Rows.Find needs a primary key set on the table, and throws without one. It returns
        ''' Nothing when no row has this VeteranTypeID.
        ''' </summary>
        Public Function FindByPrimaryKey(ByVal VeteranTypeID As Integer) As VeteranTypeRow
            Return CType(MyBase.Rows.Find(New Object() {VeteranTypeID}), VeteranTypeRow)
        End Function 'FindByPrimaryKey

        Public Overloads Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return MyBase.Rows.GetEnumerator()
        End Function 'GetEnumerator

        Public Overrides Function Clone() As DataTable
            ' After the base Clone copies the schema, InitVars rebinds both fields by name to the
            ' clone's own columns.
            Dim cln As VeteranTypeTable = CType(MyBase.Clone(), VeteranTypeTable)
            cln.InitVars()
            Return cln
        End Function 'Clone

        Protected Overrides Function CreateInstance() As DataTable
            Return New VeteranTypeTable()
        End Function 'CreateInstance

        Friend Sub InitVars()
            m_VeteranTypeIDColumn = MyBase.Columns("VeteranTypeID")
            m_NameColumn = MyBase.Columns("Name")
        End Sub 'InitVars

        Private Sub InitClass()
            m_VeteranTypeIDColumn = New DataColumn("VeteranTypeID", GetType(Integer), Nothing, MappingType.Element)
            MyBase.Columns.Add(m_VeteranTypeIDColumn)
            Me.m_VeteranTypeIDColumn.AllowDBNull = True
            Me.m_VeteranTypeIDColumn.Caption = "Veteran Type"
            ' Defaults fill rows made by NewVeteranTypeRow. The value-list AddVeteranTypeRow sets
            ' every column, so they never show there.
            Me.m_VeteranTypeIDColumn.DefaultValue = 0
            ' Making VeteranTypeID the primary key sets it unique and non-null, so the AllowDBNull
            ' True above no longer holds.
            Me.PrimaryKey = New DataColumn() {Me.m_VeteranTypeIDColumn}
            m_NameColumn = New DataColumn("Name", GetType(String), Nothing, MappingType.Element)
            MyBase.Columns.Add(m_NameColumn)
            Me.m_NameColumn.AllowDBNull = True
            Me.m_NameColumn.Caption = "Name"
            Me.m_NameColumn.DefaultValue = String.Empty
        End Sub 'InitClass

        Public Function NewVeteranTypeRow() As VeteranTypeRow
            ' The row is detached, with VeteranTypeID 0 from the default, until it is added.
            ' Adding two such rows unchanged fails on the duplicate key 0.
            Return CType(Me.NewRow(), VeteranTypeRow)
        End Function 'NewVeteranTypeRow

        ''' <summary>
        ''' Makes NewRow build a VeteranTypeRow, which the casts in NewVeteranTypeRow and
        ''' AddVeteranTypeRow rely on.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New VeteranTypeRow(builder)
        End Function 'NewRowFromBuilder

        Protected Overrides Function GetRowType() As Type
            Return GetType(VeteranTypeRow)
        End Function 'GetRowType

        ''' <summary>
        ''' Each override just forwards to the base, so the row events behave as in a plain
        ''' DataTable.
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

        Public Sub RemoveVeteranTypeRow(ByVal row As VeteranTypeRow)
            ' Removes and detaches the row outright, rather than leaving it as Deleted for change
            ' tracking.
            MyBase.Rows.Remove(row)
        End Sub 'RemoveVeteranTypeRow

        Public Overloads Function AddVeteranTypeRow(ByVal VeteranTypeID As Integer, ByVal Name As String) As VeteranTypeRow
            ' Example: AddVeteranTypeRow(4, "Reserve") returns a row with VeteranTypeID 4 and Name
            ' "Reserve". A second call with 4 throws at Rows.Add.
            Dim VeteranTypeRowRow As VeteranTypeRow = CType(Me.NewRow(), VeteranTypeRow)
            ' Values go in the column order of InitClass: VeteranTypeID, then Name.
            VeteranTypeRowRow.ItemArray = New Object() {VeteranTypeID, Name}
            MyBase.Rows.Add(VeteranTypeRowRow)
            Return VeteranTypeRowRow
        End Function 'AddVeteranTypeRow

    End Class 'VeteranTypeTable

End Namespace
