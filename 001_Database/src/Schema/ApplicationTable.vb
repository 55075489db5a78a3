' Typed DataTable for application records: InitClass builds five columns keyed on ApplicationID,
' and the public members wrap Rows so callers get ApplicationRow objects instead of plain DataRow.
' NewRowFromBuilder makes every row from NewRow an ApplicationRow, which the casts in Item,
' NewApplicationRow and AddApplicationRow rely on. The column fields are shared by InitClass,
' InitVars and the Friend column properties, and a table built from an existing DataTable has none
' of them set until InitVars runs. ApplicationFacade.GetApplicationTableWhere returns this type.
Imports System.Xml.XPath
Imports System.Xml.Serialization
Imports System.ComponentModel
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Data.SqlTypes

Namespace Schema

    <DebuggerStepThrough()> _
    Public Class ApplicationTable
        Inherits DataTable
        Implements IEnumerable

        Private m_ApplicationIDColumn As DataColumn
        Private m_ApplicantIDColumn As DataColumn
        Private m_DateStampColumn As DataColumn
        Private m_DepartmentIDColumn As DataColumn
        Private m_PositionIDColumn As DataColumn

        Friend Sub New()
            MyBase.New("ApplicationTable")
            InitClass()
        End Sub 'New

        ''' <summary>
        ''' Copies table-level settings only: no columns are added, and the column fields stay
        ''' Nothing until InitVars runs. It reads table.DataSet, so the source table must belong to
        ''' a DataSet. CaseSensitive, Locale and Namespace are copied only where the source differs
        ''' from that DataSet.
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

        ''' <summary>
        ''' Browsable(False) hides this from designer property grids. The value is Rows.Count, which
        ''' still includes rows deleted but not yet accepted.
        ''' </summary>
        <Browsable(False)> _
        Public ReadOnly Property Count() As Integer
            Get
                Return MyBase.Rows.Count
            End Get
        End Property 'Count

        ''' <summary>
        ''' An index outside 0 to Count - 1 throws from Rows.
        ''' </summary>
        Default Public ReadOnly Property Item(ByVal index As Integer) As ApplicationRow
            Get
                Return CType(MyBase.Rows(index), ApplicationRow)
            End Get
        End Property 'Item

        ''' <summary>
        ''' These column properties return Nothing on a table from the copying constructor until
        ''' InitVars runs.
        ''' </summary>
        Friend ReadOnly Property ApplicationIDColumn() As DataColumn
            Get
                Return m_ApplicationIDColumn
            End Get
        End Property 'ApplicationIDColumn

        Friend ReadOnly Property ApplicantIDColumn() As DataColumn
            Get
                Return m_ApplicantIDColumn
            End Get
        End Property 'ApplicantIDColumn

        Friend ReadOnly Property DateStampColumn() As DataColumn
            Get
                Return m_DateStampColumn
            End Get
        End Property 'DateStampColumn

        Friend ReadOnly Property DepartmentIDColumn() As DataColumn
            Get
                Return m_DepartmentIDColumn
            End Get
        End Property 'DepartmentIDColumn

        Friend ReadOnly Property PositionIDColumn() As DataColumn
            Get
                Return m_PositionIDColumn
            End Get
        End Property 'PositionIDColumn

        ''' <summary>
        ''' Rows.Add throws if the row already belongs to a table or repeats an existing
        ''' ApplicationID.
        ''' </summary>
        Public Overloads Sub AddApplicationRow(ByVal row As ApplicationRow)
            MyBase.Rows.Add(row)
        End Sub 'AddApplicationRow

        ''' <summary>
        ''' Rows.Find needs a primary key set on the table, and throws without one. It returns
        ''' Nothing when no row has this ApplicationID.
        ''' </summary>
        Public Function FindByPrimaryKey(ByVal ApplicationID As Integer) As ApplicationRow
            Return CType(MyBase.Rows.Find(New Object() {ApplicationID}), ApplicationRow)
        End Function 'FindByPrimaryKey

        Public Overloads Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return MyBase.Rows.GetEnumerator()
        End Function 'GetEnumerator

        ''' <summary>
        ''' MyBase.Clone makes the copy through CreateInstance, with this table's columns but no
        ''' rows. InitVars then points the fields at the clone's own columns, found by name.
        ''' </summary>
        Public Overrides Function Clone() As DataTable
            Dim cln As ApplicationTable = CType(MyBase.Clone(), ApplicationTable)
            cln.InitVars()
            Return cln
        End Function 'Clone

        ''' <summary>
        ''' Clone and other base methods that make a new table call this, so they yield an
        ''' ApplicationTable.
        ''' </summary>
        Protected Overrides Function CreateInstance() As DataTable
            Return New ApplicationTable()
        End Function 'CreateInstance

        ''' <summary>
        ''' A name that matches no column leaves its field Nothing, so a column renamed in InitClass
        ''' must be renamed here too.
        ''' </summary>
        Friend Sub InitVars()
            m_ApplicationIDColumn = MyBase.Columns("ApplicationID")
            m_ApplicantIDColumn = MyBase.Columns("ApplicantID")
            m_DateStampColumn = MyBase.Columns("DateStamp")
            m_DepartmentIDColumn = MyBase.Columns("DepartmentID")
            m_PositionIDColumn = MyBase.Columns("PositionID")
        End Sub 'InitVars

        Private Sub InitClass()
            m_ApplicationIDColumn = New DataColumn("ApplicationID", GetType(Integer), Nothing, MappingType.Element)
            MyBase.Columns.Add(m_ApplicationIDColumn)
            Me.m_ApplicationIDColumn.AllowDBNull = True
            Me.m_ApplicationIDColumn.Caption = "Application"
            ' Defaults fill rows made by NewApplicationRow. The value-list AddApplicationRow sets
            ' every column, so they never show there.
            Me.m_ApplicationIDColumn.DefaultValue = 0
            ' PrimaryKey puts a unique constraint on ApplicationID and turns its AllowDBNull off
            ' again. With the default of 0, two rows from NewApplicationRow added without setting
            ' the ID both hold 0, and the second Add throws a ConstraintException.
            Me.PrimaryKey = New DataColumn() {Me.m_ApplicationIDColumn}
            m_ApplicantIDColumn = New DataColumn("ApplicantID", GetType(Integer), Nothing, MappingType.Element)
            MyBase.Columns.Add(m_ApplicantIDColumn)
            Me.m_ApplicantIDColumn.AllowDBNull = True
            Me.m_ApplicantIDColumn.Caption = "Applicant"
            Me.m_ApplicantIDColumn.DefaultValue = 0
            m_DateStampColumn = New DataColumn("DateStamp", GetType(DateTime), Nothing, MappingType.Element)
            MyBase.Columns.Add(m_DateStampColumn)
            Me.m_DateStampColumn.AllowDBNull = True
            Me.m_DateStampColumn.Caption = "Date Stamp"
            Me.m_DateStampColumn.DefaultValue = DateTime.Now
            m_DepartmentIDColumn = New DataColumn("DepartmentID", GetType(Integer), Nothing, MappingType.Element)
            MyBase.Columns.Add(m_DepartmentIDColumn)
            Me.m_DepartmentIDColumn.AllowDBNull = True
            Me.m_DepartmentIDColumn.Caption = "Department"
            Me.m_DepartmentIDColumn.DefaultValue = 0
            m_PositionIDColumn = New DataColumn("PositionID", GetType(Integer), Nothing, MappingType.Element)
            MyBase.Columns.Add(m_PositionIDColumn)
            Me.m_PositionIDColumn.AllowDBNull = True
            Me.m_PositionIDColumn.Caption = "Position"
            Me.m_PositionIDColumn.DefaultValue = 0
        End Sub 'InitClass

        Public Function NewApplicationRow() As ApplicationRow
            ' DateTime.Now in InitClass was read once, when the table was built. Refreshing it
            ' here gives each row the time of this call: for a table built at 9:00, a row made at
            ' 9:05 is stamped 9:05. The refreshed default also stays in place for later plain
            ' NewRow calls.
            Me.m_DateStampColumn.DefaultValue = DateTime.Now
            Return CType(Me.NewRow(), ApplicationRow)
        End Function 'NewApplicationRow

        ''' <summary>
        ''' Makes NewRow build an ApplicationRow, which the casts in NewApplicationRow and
        ''' AddApplicationRow rely on.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New ApplicationRow(builder)
        End Function 'NewRowFromBuilder

        Protected Overrides Function GetRowType() As Type
            Return GetType(ApplicationRow)
        End Function 'GetRowType

        ''' <summary>
        ''' This override and the three below it only call the base, so RowChanging, RowChanged,
        ''' RowDeleting and RowDeleted fire exactly as in DataTable.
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

        ''' <summary>
        ''' Rows.Remove acts like Delete followed by AcceptChanges, so the row leaves the table with
        ''' no Deleted state for a later database update to act on.
        ''' </summary>
        Public Sub RemoveApplicationRow(ByVal row As ApplicationRow)
            MyBase.Rows.Remove(row)
        End Sub 'RemoveApplicationRow

        Public Overloads Function AddApplicationRow(ByVal ApplicationID As Integer, ByVal ApplicantID As Integer, ByVal DateStamp As Date, ByVal DepartmentID As Integer, ByVal PositionID As Integer) As ApplicationRow
            Dim ApplicationRowRow As ApplicationRow = CType(Me.NewRow(), ApplicationRow)
            ' Values go in the column order of InitClass: ApplicationID first, then the rest in alphabetical order.
            ApplicationRowRow.ItemArray = New Object() {ApplicationID, ApplicantID, DateStamp, DepartmentID, PositionID}
            ' A repeated ApplicationID throws a ConstraintException here and the row is not added;
            ' adding ID 7 twice fails on the second call.
            MyBase.Rows.Add(ApplicationRowRow)
            Return ApplicationRowRow
        End Function 'AddApplicationRow

    End Class 'ApplicationTable

End Namespace
