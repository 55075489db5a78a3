' Holds department records in a typed DataTable with an integer key, a description, a location ID,
' a name and a parent ID, and types each row as DepartmentRow. InitClass creates and caches the
' columns at construction, and InitVars re-caches them after Clone. Rows are made by
' NewDepartmentRow, or from values by AddDepartmentRow. They are found by key, by position or by
' enumeration.
Option Strict Off
Option Explicit On

Imports System
Imports System.Data

Namespace Schema
    <System.Diagnostics.DebuggerStepThrough()> Public Class DepartmentTable
        Inherits DataTable
        Implements System.Collections.IEnumerable

        ' Members
        Private m_DepartmentIDColumn As DataColumn
        Private m_DescriptionColumn As DataColumn
        Private m_LocationIDColumn As DataColumn
        Private m_NameColumn As DataColumn
        Private m_ParentIDColumn As DataColumn

        ' Constructor
        Friend Sub New()
            MyBase.New("DepartmentTable")
            InitClass()
        End Sub
        ''' <summary>
        ''' Copies only table-level settings. Case sensitivity, locale and namespace are taken only
        ''' where they differ from the source's DataSet, which must exist. The table is left without
        ''' columns or a key, so the cached fields stay Nothing.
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

            ' These three settings are copied every time, unlike the DataSet-dependent settings
            ' above.
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
            Me.DisplayExpression = table.DisplayExpression
        End Sub

        ' Properties
        <System.ComponentModel.Browsable(False)> _
        Public ReadOnly Property Count() As Integer
            Get
                ' Rows keeps entries marked Deleted until AcceptChanges is called, so those
                ' entries are counted here.
                Return Me.Rows.Count
            End Get
        End Property

        Public Default ReadOnly Property Item(ByVal index As Integer) As DepartmentRow
            Get
                Return CType(Me.Rows(index), DepartmentRow)
            End Get
        End Property

        Friend ReadOnly Property DepartmentIDColumn() As DataColumn
            Get
                Return m_DepartmentIDColumn
            End Get
        End Property
        Friend ReadOnly Property DescriptionColumn() As DataColumn
            Get
                Return m_DescriptionColumn
            End Get
        End Property
        Friend ReadOnly Property LocationIDColumn() As DataColumn
            Get
                Return m_LocationIDColumn
            End Get
        End Property
        Friend ReadOnly Property NameColumn() As DataColumn
            Get
                Return m_NameColumn
            End Get
        End Property
        Friend ReadOnly Property ParentIDColumn() As DataColumn
            Get
                Return m_ParentIDColumn
            End Get
        End Property

        ' Methods
        Public Sub AddDepartmentRow(ByVal row As DepartmentRow)
            Me.Rows.Add(row)
        End Sub
        Public Function FindByPrimaryKey(ByVal DepartmentID As Integer) As DepartmentRow
            Return CType(Me.Rows.Find(New Object() {DepartmentID}), DepartmentRow)
        End Function
        Public Overloads Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            ' Returns the Rows enumerator, so items come as DataRow objects in Rows order,
            ' including deleted ones.
            Return Me.Rows.GetEnumerator
        End Function
        Public Overrides Function Clone() As DataTable
            ' Calling InitVars after the base Clone makes the clone's fields match the columns it
            ' holds, found by name.
            Dim cln As DepartmentTable = CType(MyBase.Clone, DepartmentTable)
            cln.InitVars()
            Return cln
        End Function
        Protected Overrides Function CreateInstance() As DataTable
            Return New DepartmentTable
        End Function
        Friend Sub InitVars()
            ' A name that is not present in Columns yields Nothing, which leaves that field
            ' Nothing.
            m_DepartmentIDColumn = MyBase.Columns("DepartmentID")
            m_DescriptionColumn = MyBase.Columns("Description")
            m_LocationIDColumn = MyBase.Columns("LocationID")
            m_NameColumn = MyBase.Columns("Name")
            m_ParentIDColumn = MyBase.Columns("ParentID")
        End Sub
        Private Sub InitClass()
            ' InitClass adds DepartmentID, Description, LocationID, Name and ParentID in that
            ' order. This is the order AddDepartmentRow's ItemArray uses.
            m_DepartmentIDColumn = New DataColumn("DepartmentID", GetType(System.Int32), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(m_DepartmentIDColumn)
            m_DepartmentIDColumn.AllowDBNull = True
            m_DepartmentIDColumn.Caption = "Department"
            m_DepartmentIDColumn.DefaultValue = 0
            ' The primary key forces DepartmentID to be unique and non-null, overriding
            ' AllowDBNull. Two rows left at the default of 0 cannot coexist.
            MyBase.PrimaryKey = New DataColumn() {m_DepartmentIDColumn}

            m_DescriptionColumn = New DataColumn("Description", GetType(System.String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(m_DescriptionColumn)
            m_DescriptionColumn.AllowDBNull = True
            m_DescriptionColumn.Caption = "Description"
            m_DescriptionColumn.DefaultValue = String.Empty

            m_LocationIDColumn = New DataColumn("LocationID", GetType(System.Int32), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(m_LocationIDColumn)
            m_LocationIDColumn.AllowDBNull = True
            m_LocationIDColumn.Caption = "Location"
            m_LocationIDColumn.DefaultValue = 0

            m_NameColumn = New DataColumn("Name", GetType(System.String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(m_NameColumn)
            m_NameColumn.AllowDBNull = True
            m_NameColumn.Caption = "Name"
            m_NameColumn.DefaultValue = String.Empty

            m_ParentIDColumn = New DataColumn("ParentID", GetType(System.Int32), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(m_ParentIDColumn)
            m_ParentIDColumn.AllowDBNull = True
            m_ParentIDColumn.Caption = "Parent"
            ' The table defines no relation or constraint on ParentID or LocationID, so their
            ' values are not checked against any key. A value of 0 is stored when none is given.
            m_ParentIDColumn.DefaultValue = 0
        End Sub
        Public Function NewDepartmentRow() As DepartmentRow
            ' The cast holds because NewRow builds rows through NewRowFromBuilder. The new row
            ' stays detached until it is added.
            Return CType(Me.NewRow, DepartmentRow)
        End Function
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New DepartmentRow(builder)
        End Function
        Protected Overrides Function GetRowType() As System.Type
            Return GetType(DepartmentRow)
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
        Public Sub RemoveDepartmentRow(ByVal row As DepartmentRow)
            ' Removal is immediate rather than a Delete, so GetChanges will not report it as a
            ' deletion.
            Me.Rows.Remove(row)
        End Sub
        Public Function AddDepartmentRow(ByVal DepartmentID As Integer, ByVal Description As String, ByVal LocationID As Integer, ByVal Name As String, ByVal ParentID As Integer) As DepartmentRow
            Dim rowDepartmentRow As DepartmentRow = CType(Me.NewRow, DepartmentRow)
            ' Arguments fill the columns by position. For example, AddDepartmentRow(5, "Payroll",
            ' 3, "Finance", 1) gives DepartmentID 5, Description "Payroll", LocationID 3, Name
            ' "Finance" and ParentID 1.
            rowDepartmentRow.ItemArray = New Object() {DepartmentID, Description, LocationID, Name, ParentID}
            ' A duplicate DepartmentID makes Rows.Add throw, so nothing is added or returned.
            Me.Rows.Add(rowDepartmentRow)
            Return rowDepartmentRow
        End Function

    End Class

End Namespace
