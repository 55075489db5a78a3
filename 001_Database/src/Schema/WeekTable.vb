' Defines a typed table of weeks whose rows are WeekRow objects. It has an integer WeekID key, a
' Name text column and StartDate and EndDate date columns. The parameterless constructor builds
' the schema in InitClass and keeps each column in a field, and Clone calls InitVars to find those
' columns again by name in the copy. Row creation passes through NewRowFromBuilder, so the typed
' members can cast base results, while the row-event overrides only forward to the base.
Option Explicit On 
Option Strict On

Namespace Schema
    ''' <summary>
    ''' Represents the strongly named DataTable class.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerStepThrough()> _
    Public Class WeekTable
        Inherits DataTable
        Implements IEnumerable

        Private m_WeekIDColumn As DataColumn
        Private m_EndDateColumn As DataColumn
        Private m_NameColumn As DataColumn
        Private m_StartDateColumn As DataColumn

        Friend Sub New()
            MyBase.New("WeekTable")
            InitClass()
        End Sub

        ''' <summary>
        ''' Copies table-level settings from a table inside a DataSet, taking CaseSensitive, Locale
        ''' and Namespace only where they differ from the DataSet's; the column fields stay Nothing
        ''' until InitVars runs.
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


        Public Default ReadOnly Property Item(ByVal index As Integer) As WeekRow
            Get
                Return CType(Me.Rows(index), WeekRow)
            End Get
        End Property

        Friend ReadOnly Property WeekIDColumn() As DataColumn
            Get
                Return m_WeekIDColumn
            End Get
        End Property

        Friend ReadOnly Property EndDateColumn() As DataColumn
            Get
                Return m_EndDateColumn
            End Get
        End Property

        Friend ReadOnly Property NameColumn() As DataColumn
            Get
                Return m_NameColumn
            End Get
        End Property

        Friend ReadOnly Property StartDateColumn() As DataColumn
            Get
                Return m_StartDateColumn
            End Get
        End Property


        Public Sub AddWeekRow(ByVal row As WeekRow)
            Me.Rows.Add(row)
        End Sub

        ''' <summary>
        ''' Find on the WeekID key returns Nothing when there is no match.
        ''' </summary>
        Public Function FindByPrimaryKey(ByVal WeekID As Integer) As WeekRow
            Return CType(Me.Rows.Find(New Object() {WeekID}), WeekRow)
        End Function

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function

        ''' <summary>
        ''' InitVars after the base Clone makes the cached fields refer to the copy's columns.
        ''' </summary>
        Public Overrides Function Clone() As DataTable
            Dim tbl As WeekTable = CType(MyBase.Clone, WeekTable)
            tbl.InitVars()
            Return tbl
        End Function

        Protected Overrides Function CreateInstance() As DataTable
            Return New WeekTable
        End Function

        ''' <summary>
        ''' A name with no matching column leaves its field Nothing, so these strings must track the
        ''' names in InitClass.
        ''' </summary>
        Friend Sub InitVars()
            m_WeekIDColumn = MyBase.Columns("WeekID")
            m_EndDateColumn = MyBase.Columns("EndDate")
            m_NameColumn = MyBase.Columns("Name")
            m_StartDateColumn = MyBase.Columns("StartDate")
        End Sub

        Private Sub InitClass()
            m_WeekIDColumn = New DataColumn("WeekID", GetType(Integer), Nothing, MappingType.Element)
            MyBase.Columns.Add(m_WeekIDColumn)
            ' The PrimaryKey assignment below overrides this, making WeekID non-null and unique.
            m_WeekIDColumn.AllowDBNull = True
            m_WeekIDColumn.Caption = "Week"
            m_WeekIDColumn.DefaultValue = 0
            MyBase.PrimaryKey = New DataColumn() {m_WeekIDColumn}
            ' Columns are added as WeekID, EndDate, Name, StartDate, with EndDate before
            ' StartDate, and AddWeekRow relies on that positional order.
            m_EndDateColumn = New DataColumn("EndDate", GetType(DateTime), Nothing, MappingType.Element)
            MyBase.Columns.Add(m_EndDateColumn)
            m_EndDateColumn.AllowDBNull = True
            m_EndDateColumn.Caption = "End Date"
            ' DateTime.Now is read once, when InitClass runs, so a new row defaults to the time
            ' the table was built: for a table built at 9:00, a row created at 17:00 still gets
            ' 9:00.
            m_EndDateColumn.DefaultValue = System.DateTime.Now
            m_NameColumn = New DataColumn("Name", GetType(String), Nothing, MappingType.Element)
            MyBase.Columns.Add(m_NameColumn)
            m_NameColumn.AllowDBNull = True
            m_NameColumn.Caption = "Name"
            m_NameColumn.DefaultValue = String.Empty
            m_StartDateColumn = New DataColumn("StartDate", GetType(DateTime), Nothing, MappingType.Element)
            MyBase.Columns.Add(m_StartDateColumn)
            m_StartDateColumn.AllowDBNull = True
            m_StartDateColumn.Caption = "Start Date"
            ' This is a separate reading taken just after the EndDate one, so in a fresh row the
            ' default StartDate can be slightly later than the default EndDate.
            m_StartDateColumn.DefaultValue = System.DateTime.Now
        End Sub

        Public Function NewWeekRow() As WeekRow
            Return CType(Me.NewRow, WeekRow)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New WeekRow(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            Return GetType(WeekRow)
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
        ''' Removes the row outright rather than marking it Deleted, and throws if the row is not in
        ''' this table.
        ''' </summary>
        Public Sub RemoveWeekRow(ByVal row As WeekRow)
            Me.Rows.Remove(row)
        End Sub

        ''' <summary>
        ''' EndDate comes before StartDate to match the column order; passing the two dates in
        ''' swapped order stores them reversed without any error.
        ''' </summary>
        Public Function AddWeekRow(ByVal WeekID As Integer, ByVal EndDate As DateTime, ByVal Name As String, ByVal StartDate As DateTime) As WeekRow
            Dim rowWeekRow As WeekRow = CType(Me.NewRow, WeekRow)
            rowWeekRow.ItemArray = New Object() {WeekID, EndDate, Name, StartDate}
            ' A duplicate WeekID makes Add throw a ConstraintException, and the row stays
            ' detached.
            Me.Rows.Add(rowWeekRow)
            Return rowWeekRow
        End Function
    End Class

End Namespace
