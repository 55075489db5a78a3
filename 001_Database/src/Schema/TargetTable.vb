' Defines a typed DataTable of target records keyed by TargetID, with columns for a date stamp,
' employee ID, eligibility flag, name, value and year. The parameterless constructor builds those
' columns in InitClass and keeps each in a field. The copy constructor adds no columns, so its
' fields stay Nothing until InitVars binds them by name. Rows come from the NewRowFromBuilder
' override as TargetRow, which lets the indexer, NewTargetRow and both AddTargetRow overloads cast
' to it. A column default is a fixed value, so NewTargetRow refreshes the DateStamp default on
' each call.
Imports System.Xml.XPath
Imports System.Xml.Serialization
Imports System.ComponentModel
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Data.SqlTypes

Namespace Schema

    ''' <summary>
    ''' The debugger steps over this class's members rather than into them.
    ''' </summary>
    <DebuggerStepThrough()> _
    Public Class TargetTable
        Inherits DataTable
        Implements IEnumerable

        ''' <summary>
        ''' These fields cache the columns so the Column properties need no lookup by name. They are
        ''' valid only while they point at this table's own columns, which is why Clone calls
        ''' InitVars.
        ''' </summary>
        Private m_TargetIDColumn As DataColumn
        Private m_DateStampColumn As DataColumn
        Private m_EmployeeIDColumn As DataColumn
        Private m_IsEligibleColumn As DataColumn
        Private m_NameColumn As DataColumn
        Private m_ValueColumn As DataColumn
        Private m_YearColumn As DataColumn

        Friend Sub New()
            MyBase.New("TargetTable")
            InitClass()
        End Sub 'New

        ''' <summary>
        ''' Copies table settings only, with no columns or rows. CaseSensitive, Locale and Namespace
        ''' are copied just where they differ from the source's DataSet, so the rest follow
        ''' whichever DataSet this table joins. The source must belong to a DataSet, since
        ''' table.DataSet is read directly.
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
                ' Rows.Count still counts rows marked Deleted until their changes are accepted.
                Return MyBase.Rows.Count
            End Get
        End Property 'Count

        Default Public ReadOnly Property Item(ByVal index As Integer) As TargetRow
            Get
                ' An index outside 0 to Count - 1 throws. The cast holds for rows this table
                ' created through NewRowFromBuilder.
                Return CType(MyBase.Rows(index), TargetRow)
            End Get
        End Property 'Item

        Friend ReadOnly Property TargetIDColumn() As DataColumn
            Get
                Return m_TargetIDColumn
            End Get
        End Property 'TargetIDColumn

        Friend ReadOnly Property DateStampColumn() As DataColumn
            Get
                Return m_DateStampColumn
            End Get
        End Property 'DateStampColumn

        Friend ReadOnly Property EmployeeIDColumn() As DataColumn
            Get
                Return m_EmployeeIDColumn
            End Get
        End Property 'EmployeeIDColumn

        Friend ReadOnly Property IsEligibleColumn() As DataColumn
            Get
                Return m_IsEligibleColumn
            End Get
        End Property 'IsEligibleColumn

        Friend ReadOnly Property NameColumn() As DataColumn
            Get
                Return m_NameColumn
            End Get
        End Property 'NameColumn

        Friend ReadOnly Property ValueColumn() As DataColumn
            Get
                Return m_ValueColumn
            End Get
        End Property 'ValueColumn

        Friend ReadOnly Property YearColumn() As DataColumn
            Get
                Return m_YearColumn
            End Get
        End Property 'YearColumn

        Public Overloads Sub AddTargetRow(ByVal row As TargetRow)
            ' Throws if the row belongs to another table or repeats a TargetID already present,
            ' because the primary key makes that column unique.
            MyBase.Rows.Add(row)
        End Sub 'AddTargetRow

        ''' <summary>
        ''' Rows.Find needs a primary key set on the table, and throws without one. It returns
        ''' Nothing when no row has this TargetID.
        ''' </summary>
        Public Function FindByPrimaryKey(ByVal TargetID As Integer) As TargetRow
            Return CType(MyBase.Rows.Find(New Object() {TargetID}), TargetRow)
        End Function 'FindByPrimaryKey

        Public Overloads Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return MyBase.Rows.GetEnumerator()
        End Function 'GetEnumerator

        Public Overrides Function Clone() As DataTable
            ' The base Clone builds the copy through CreateInstance and copies the schema into it.
            ' InitVars then rebinds the fields by name to the columns the clone actually holds.
            Dim cln As TargetTable = CType(MyBase.Clone(), TargetTable)
            cln.InitVars()
            Return cln
        End Function 'Clone

        Protected Overrides Function CreateInstance() As DataTable
            Return New TargetTable()
        End Function 'CreateInstance

        Friend Sub InitVars()
            ' A name that isn't found gives Nothing, so a table missing one of these columns
            ' leaves that field Nothing here instead of failing.
            m_TargetIDColumn = MyBase.Columns("TargetID")
            m_DateStampColumn = MyBase.Columns("DateStamp")
            m_EmployeeIDColumn = MyBase.Columns("EmployeeID")
            m_IsEligibleColumn = MyBase.Columns("IsEligible")
            m_NameColumn = MyBase.Columns("Name")
            m_ValueColumn = MyBase.Columns("Value")
            m_YearColumn = MyBase.Columns("Year")
        End Sub 'InitVars

        Private Sub InitClass()
            m_TargetIDColumn = New DataColumn("TargetID", GetType(Integer), Nothing, MappingType.Element)
            MyBase.Columns.Add(m_TargetIDColumn)
            Me.m_TargetIDColumn.AllowDBNull = True
            Me.m_TargetIDColumn.Caption = "Target"
            ' Defaults fill rows made by NewTargetRow. The value-list AddTargetRow sets
            ' every column, so they never show there.
            Me.m_TargetIDColumn.DefaultValue = 0
            ' Setting PrimaryKey makes TargetID unique and sets its AllowDBNull back to False.
            ' Despite the True above, every row needs its own non-null TargetID.
            Me.PrimaryKey = New DataColumn() {Me.m_TargetIDColumn}
            m_DateStampColumn = New DataColumn("DateStamp", GetType(DateTime), Nothing, MappingType.Element)
            MyBase.Columns.Add(m_DateStampColumn)
            Me.m_DateStampColumn.AllowDBNull = True
            Me.m_DateStampColumn.Caption = "Date Stamp"
            ' A DefaultValue is stored once, not evaluated per row, so this holds the time
            ' InitClass ran until NewTargetRow replaces it.
            Me.m_DateStampColumn.DefaultValue = DateTime.Now
            m_EmployeeIDColumn = New DataColumn("EmployeeID", GetType(Integer), Nothing, MappingType.Element)
            MyBase.Columns.Add(m_EmployeeIDColumn)
            Me.m_EmployeeIDColumn.AllowDBNull = True
            Me.m_EmployeeIDColumn.Caption = "Employee"
            Me.m_EmployeeIDColumn.DefaultValue = 0
            m_IsEligibleColumn = New DataColumn("IsEligible", GetType(Boolean), Nothing, MappingType.Element)
            MyBase.Columns.Add(m_IsEligibleColumn)
            Me.m_IsEligibleColumn.AllowDBNull = True
            Me.m_IsEligibleColumn.Caption = "Is Eligible"
            Me.m_IsEligibleColumn.DefaultValue = Boolean.FalseString
            m_NameColumn = New DataColumn("Name", GetType(String), Nothing, MappingType.Element)
            MyBase.Columns.Add(m_NameColumn)
            Me.m_NameColumn.AllowDBNull = True
            Me.m_NameColumn.Caption = "Name"
            Me.m_NameColumn.DefaultValue = String.Empty
            m_ValueColumn = New DataColumn("Value", GetType(Integer), Nothing, MappingType.Element)
            MyBase.Columns.Add(m_ValueColumn)
            Me.m_ValueColumn.AllowDBNull = True
            Me.m_ValueColumn.Caption = "Value"
            Me.m_ValueColumn.DefaultValue = 0
            m_YearColumn = New DataColumn("Year", GetType(Integer), Nothing, MappingType.Element)
            MyBase.Columns.Add(m_YearColumn)
            Me.m_YearColumn.AllowDBNull = True
            Me.m_YearColumn.Caption = "Year"
            Me.m_YearColumn.DefaultValue = 0
        End Sub 'InitClass

        Public Function NewTargetRow() As TargetRow
            ' Refreshes the stamp so each new row gets the time of this call. Without it, a row
            ' made an hour after the table was built would still carry the build time.
            Me.m_DateStampColumn.DefaultValue = DateTime.Now
            ' The row comes back detached and joins the table only through AddTargetRow or
            ' Rows.Add.
            Return CType(Me.NewRow(), TargetRow)
        End Function 'NewTargetRow

        ''' <summary>
        ''' Makes NewRow build a TargetRow, which the casts in NewTargetRow and
        ''' AddTargetRow rely on.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New TargetRow(builder)
        End Function 'NewRowFromBuilder

        Protected Overrides Function GetRowType() As Type
            Return GetType(TargetRow)
        End Function 'GetRowType

        ''' <summary>
        ''' These four overrides only call the base, so RowChanged, RowChanging, RowDeleted and
        ''' RowDeleting reach subscribers exactly as in a plain DataTable.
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

        Public Sub RemoveTargetRow(ByVal row As TargetRow)
            ' Rows.Remove detaches the row at once rather than marking it Deleted, so no deleted
            ' row is left for later change tracking.
            MyBase.Rows.Remove(row)
        End Sub 'RemoveTargetRow

        Public Overloads Function AddTargetRow(ByVal TargetID As Integer, ByVal DateStamp As Date, ByVal EmployeeID As Integer, ByVal IsEligible As Boolean, ByVal Name As String, ByVal Value As Integer, ByVal Year As Integer) As TargetRow
            ' For example, AddTargetRow(5, stamp, 12, True, "North", 100, y) builds a row with
            ' TargetID 5, EmployeeID 12 and Value 100 and returns it. Calling it again with
            ' TargetID 5 throws at Rows.Add, because the key must be unique.
            Dim TargetRowRow As TargetRow = CType(Me.NewRow(), TargetRow)
            ' Values go in the column order of InitClass: TargetID first, then the rest in alphabetical order.
            TargetRowRow.ItemArray = New Object() {TargetID, DateStamp, EmployeeID, IsEligible, Name, Value, Year}
            MyBase.Rows.Add(TargetRowRow)
            Return TargetRowRow
        End Function 'AddTargetRow

    End Class 'TargetTable

End Namespace
