' Holds day records in a typed DataTable with an integer key, employee, status, week-day and week
' IDs, and Double values for overtime and value. Each row is typed as DayRow. InitClass builds and
' caches the seven columns, and InitVars re-caches them by name after Clone. Rows are built with
' NewDayRow, or from values with AddDayRow, and are read by key, by position or by enumeration.
Option Strict Off
Option Explicit On

Imports System
Imports System.Data

Namespace Schema
    <System.Diagnostics.DebuggerStepThrough()> Public Class DayTable
        Inherits DataTable
        Implements System.Collections.IEnumerable

        ' Members
        Private m_DayIDColumn As DataColumn
        Private m_EmployeeIDColumn As DataColumn
        Private m_OvertimeColumn As DataColumn
        Private m_StatusIDColumn As DataColumn
        Private m_ValueColumn As DataColumn
        Private m_WeekDayIDColumn As DataColumn
        Private m_WeekIDColumn As DataColumn

        ' Constructor
        Friend Sub New()
            MyBase.New("DayTable")
            InitClass()
        End Sub
        ''' <summary>
        ''' Copies table-level settings from an existing table. Case sensitivity, locale and
        ''' namespace are copied only when they differ from the source's DataSet, so the source
        ''' needs a DataSet. Columns and the key are not created here.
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
                ' Counts every entry in Rows, so rows that are marked Deleted but not yet accepted
                ' are included.
                Return Me.Rows.Count
            End Get
        End Property

        Public Default ReadOnly Property Item(ByVal index As Integer) As DayRow
            Get
                Return CType(Me.Rows(index), DayRow)
            End Get
        End Property

        ''' <summary>
        ''' Returns the cached field, which is Nothing until InitClass or InitVars has set it.
        ''' </summary>
        Friend ReadOnly Property DayIDColumn() As DataColumn
            Get
                Return m_DayIDColumn
            End Get
        End Property
        Friend ReadOnly Property EmployeeIDColumn() As DataColumn
            Get
                Return m_EmployeeIDColumn
            End Get
        End Property
        Friend ReadOnly Property OvertimeColumn() As DataColumn
            Get
                Return m_OvertimeColumn
            End Get
        End Property
        Friend ReadOnly Property StatusIDColumn() As DataColumn
            Get
                Return m_StatusIDColumn
            End Get
        End Property
        Friend ReadOnly Property ValueColumn() As DataColumn
            Get
                Return m_ValueColumn
            End Get
        End Property
        Friend ReadOnly Property WeekDayIDColumn() As DataColumn
            Get
                Return m_WeekDayIDColumn
            End Get
        End Property
        Friend ReadOnly Property WeekIDColumn() As DataColumn
            Get
                Return m_WeekIDColumn
            End Get
        End Property

        ' Methods
        Public Sub AddDayRow(ByVal row As DayRow)
            ' The row must come from NewDayRow and must not already belong to a table. A DayID
            ' that is already present violates the primary key, and Rows.Add throws.
            Me.Rows.Add(row)
        End Sub
        Public Function FindByPrimaryKey(ByVal DayID As Integer) As DayRow
            ' Returns Nothing when no row has this DayID. The lookup uses the primary-key index,
            ' which only InitClass sets up.
            Return CType(Me.Rows.Find(New Object() {DayID}), DayRow)
        End Function
        Public Overloads Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        Public Overrides Function Clone() As DataTable
            Dim cln As DayTable = CType(MyBase.Clone, DayTable)
            ' After the base Clone copies the schema, InitVars re-reads the clone's seven columns
            ' by name, so the clone's properties refer to its own columns.
            cln.InitVars()
            Return cln
        End Function
        Protected Overrides Function CreateInstance() As DataTable
            Return New DayTable()
        End Function
        Friend Sub InitVars()
            ' A lookup by name yields Nothing for a missing column rather than throwing an
            ' exception.
            m_DayIDColumn = MyBase.Columns("DayID")
            m_EmployeeIDColumn = MyBase.Columns("EmployeeID")
            m_OvertimeColumn = MyBase.Columns("Overtime")
            m_StatusIDColumn = MyBase.Columns("StatusID")
            m_ValueColumn = MyBase.Columns("Value")
            m_WeekDayIDColumn = MyBase.Columns("WeekDayID")
            m_WeekIDColumn = MyBase.Columns("WeekID")
        End Sub
        Private Sub InitClass()
            ' The column order is DayID, EmployeeID, Overtime, StatusID, Value, WeekDayID, WeekID.
            ' AddDayRow's ItemArray depends on this order.
            m_DayIDColumn = New DataColumn("DayID", GetType(System.Int32), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(m_DayIDColumn)
            m_DayIDColumn.AllowDBNull = True
            m_DayIDColumn.Caption = "Day"
            m_DayIDColumn.DefaultValue = 0
            ' As the primary key, DayID becomes unique and non-null regardless of AllowDBNull.
            ' Rows that rely on the default of 0 clash after the first one.
            MyBase.PrimaryKey = New DataColumn() {m_DayIDColumn}

            m_EmployeeIDColumn = New DataColumn("EmployeeID", GetType(System.Int32), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(m_EmployeeIDColumn)
            m_EmployeeIDColumn.AllowDBNull = True
            m_EmployeeIDColumn.Caption = "Employee"
            m_EmployeeIDColumn.DefaultValue = 0

            ' The Integer default of 0 is converted to Double when assigned, as it is for Value
            ' below.
            m_OvertimeColumn = New DataColumn("Overtime", GetType(System.Double), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(m_OvertimeColumn)
            m_OvertimeColumn.AllowDBNull = True
            m_OvertimeColumn.Caption = "Overtime"
            m_OvertimeColumn.DefaultValue = 0

            m_StatusIDColumn = New DataColumn("StatusID", GetType(System.Int32), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(m_StatusIDColumn)
            m_StatusIDColumn.AllowDBNull = True
            m_StatusIDColumn.Caption = "Status"
            m_StatusIDColumn.DefaultValue = 0

            m_ValueColumn = New DataColumn("Value", GetType(System.Double), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(m_ValueColumn)
            m_ValueColumn.AllowDBNull = True
            m_ValueColumn.Caption = "Value"
            m_ValueColumn.DefaultValue = 0

            m_WeekDayIDColumn = New DataColumn("WeekDayID", GetType(System.Int32), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(m_WeekDayIDColumn)
            m_WeekDayIDColumn.AllowDBNull = True
            m_WeekDayIDColumn.Caption = "Week Day"
            m_WeekDayIDColumn.DefaultValue = 0

            m_WeekIDColumn = New DataColumn("WeekID", GetType(System.Int32), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(m_WeekIDColumn)
            m_WeekIDColumn.AllowDBNull = True
            m_WeekIDColumn.Caption = "Week"
            m_WeekIDColumn.DefaultValue = 0
        End Sub
        Public Function NewDayRow() As DayRow
            Return CType(Me.NewRow, DayRow)
        End Function
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            ' Makes NewRow produce DayRow objects, which the casts in NewDayRow, AddDayRow and the
            ' indexer depend on.
            Return New DayRow(builder)
        End Function
        Protected Overrides Function GetRowType() As System.Type
            ' Reports DayRow as the row type, matching NewRowFromBuilder.
            Return GetType(DayRow)
        End Function
        Protected Overrides Sub OnRowChanged(ByVal e As DataRowChangeEventArgs)
            ' Forwards to the base so that the RowChanged event is still raised. The three
            ' overrides below do the same for their own events.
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
        Public Sub RemoveDayRow(ByVal row As DayRow)
            Me.Rows.Remove(row)
        End Sub
        Public Function AddDayRow(ByVal DayID As Integer, ByVal EmployeeID As Integer, ByVal Overtime As Double, ByVal StatusID As Integer, ByVal Value As Double, ByVal WeekDayID As Integer, ByVal WeekID As Integer) As DayRow
            Dim rowDayRow As DayRow = CType(Me.NewRow, DayRow)
            ' Values map by position. For example, AddDayRow(1, 42, 1.5, 2, 8.0, 3, 10) gives
            ' DayID 1, EmployeeID 42, Overtime 1.5, StatusID 2, Value 8.0, WeekDayID 3 and WeekID
            ' 10. Swapping two Integer arguments is not caught.
            rowDayRow.ItemArray = New Object() {DayID, EmployeeID, Overtime, StatusID, Value, WeekDayID, WeekID}
            Me.Rows.Add(rowDayRow)
            Return rowDayRow
        End Function

    End Class

End Namespace
