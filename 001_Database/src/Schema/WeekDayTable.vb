' Defines a typed two-column table, an integer WeekDayID key and a Name text column, whose rows
' are WeekDayRow objects. The parameterless constructor builds the schema in InitClass and keeps
' both columns in fields, and Clone copies the base schema before calling InitVars to find them
' again by name. Rows are created through NewRowFromBuilder, so the typed indexer, Find and Add
' members can cast base results, and the row-event overrides only forward to the base.
Option Explicit On 
Option Strict On

Namespace Schema
    ''' <summary>
    ''' Represents the strongly named DataTable class.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerStepThrough()> _
    Public Class WeekDayTable
        Inherits DataTable
        Implements IEnumerable

        Private m_WeekDayIDColumn As DataColumn
        Private m_NameColumn As DataColumn

        Friend Sub New()
            MyBase.New("WeekDayTable")
            InitClass()
        End Sub

        ''' <summary>
        ''' Takes table-level settings from a table that must belong to a DataSet, copying
        ''' CaseSensitive, Locale and Namespace only when they differ from the DataSet's; no columns
        ''' are made here.
        ''' </summary>
        Friend Sub New(ByVal table As DataTable)
            MyBase.New(table.TableName)
            If table.CaseSensitive <> table.DataSet.CaseSensitive Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            ' Locale is compared by culture name, so two culture objects with the same name count
            ' as equal.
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
        ''' An index outside 0 to Count - 1 throws from Rows; the cast holds because
        ''' NewRowFromBuilder makes only WeekDayRow instances.
        ''' </summary>
        Public Default ReadOnly Property Item(ByVal index As Integer) As WeekDayRow
            Get
                Return CType(Me.Rows(index), WeekDayRow)
            End Get
        End Property

        Friend ReadOnly Property WeekDayIDColumn() As DataColumn
            Get
                Return m_WeekDayIDColumn
            End Get
        End Property

        Friend ReadOnly Property NameColumn() As DataColumn
            Get
                Return m_NameColumn
            End Get
        End Property


        Public Sub AddWeekDayRow(ByVal row As WeekDayRow)
            Me.Rows.Add(row)
        End Sub

        ''' <summary>
        ''' Searches the WeekDayID key and returns Nothing when no row matches.
        ''' </summary>
        Public Function FindByPrimaryKey(ByVal WeekDayID As Integer) As WeekDayRow
            Return CType(Me.Rows.Find(New Object() {WeekDayID}), WeekDayRow)
        End Function

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function

        ''' <summary>
        ''' The base Clone yields a WeekDayTable through CreateInstance; InitVars then points the
        ''' fields at the copy's columns.
        ''' </summary>
        Public Overrides Function Clone() As DataTable
            Dim tbl As WeekDayTable = CType(MyBase.Clone, WeekDayTable)
            tbl.InitVars()
            Return tbl
        End Function

        Protected Overrides Function CreateInstance() As DataTable
            Return New WeekDayTable
        End Function

        Friend Sub InitVars()
            m_WeekDayIDColumn = MyBase.Columns("WeekDayID")
            m_NameColumn = MyBase.Columns("Name")
        End Sub

        Private Sub InitClass()
            m_WeekDayIDColumn = New DataColumn("WeekDayID", GetType(Integer), Nothing, MappingType.Element)
            MyBase.Columns.Add(m_WeekDayIDColumn)
            ' The PrimaryKey assignment below overrides this, making WeekDayID non-null and
            ' unique.
            m_WeekDayIDColumn.AllowDBNull = True
            m_WeekDayIDColumn.Caption = "Week Day"
            ' Rows that keep the default 0 share one key value, so a second such row fails on Add.
            m_WeekDayIDColumn.DefaultValue = 0
            MyBase.PrimaryKey = New DataColumn() {m_WeekDayIDColumn}
            m_NameColumn = New DataColumn("Name", GetType(String), Nothing, MappingType.Element)
            MyBase.Columns.Add(m_NameColumn)
            m_NameColumn.AllowDBNull = True
            m_NameColumn.Caption = "Name"
            m_NameColumn.DefaultValue = String.Empty
        End Sub

        ''' <summary>
        ''' Returns a detached row with the defaults; AddWeekDayRow places it in the table.
        ''' </summary>
        Public Function NewWeekDayRow() As WeekDayRow
            Return CType(Me.NewRow, WeekDayRow)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New WeekDayRow(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            Return GetType(WeekDayRow)
        End Function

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
        ''' Removes the row immediately instead of marking it Deleted, and throws when the row is
        ''' not in this table.
        ''' </summary>
        Public Sub RemoveWeekDayRow(ByVal row As WeekDayRow)
            Me.Rows.Remove(row)
        End Sub

        Public Function AddWeekDayRow(ByVal WeekDayID As Integer, ByVal Name As String) As WeekDayRow
            Dim rowWeekDayRow As WeekDayRow = CType(Me.NewRow, WeekDayRow)
            ' Values follow the InitClass column order: WeekDayID, then Name.
            rowWeekDayRow.ItemArray = New Object() {WeekDayID, Name}
            ' A WeekDayID already in the table makes this Add throw a ConstraintException.
            Me.Rows.Add(rowWeekDayRow)
            Return rowWeekDayRow
        End Function
    End Class

End Namespace
