' Defines five strongly typed ADO.NET tables, each a DataTable whose columns are built in code and
' whose rows come back as a matching typed row class. A table made with the parameterless
' constructor runs InitClass, which creates the columns, keeps references to them in private
' fields and makes the first column the primary key. Clone instead re-binds those fields by column
' name through InitVars. Rows are made through NewRow, which the base class routes to
' NewRowFromBuilder, so the casts in the NewXRow, Item and AddXRow members hold. Rows are then
' reached by position through Item, by key through FindByPrimaryKey, or with For Each.
Option Explicit On 
Option Strict On

Imports System
Imports System.Data


Namespace Schema
    ''' <summary>
    ''' DebuggerStepThrough makes the debugger step over this class's members. The table holds
    ''' ReviewTypeID as its key and a Name.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Public Class ReviewTypeTable
        Inherits DataTable
        Implements IEnumerable

        ''' <summary>
        ''' Set by InitClass or by InitVars and handed out by the Friend column properties; on a
        ''' table built with the copy constructor they stay Nothing until InitVars runs.
        ''' </summary>
        Private m_ReviewTypeIDColumn As DataColumn
        Private m_NameColumn As DataColumn

        ''' <summary>
        ''' Builds an empty table named "ReviewTypeTable" with its columns and primary key already
        ''' in place.
        ''' </summary>
        Friend Sub New()
            MyBase.New("ReviewTypeTable")
            Me.InitClass()
        End Sub 'New

        ''' <summary>
        ''' Copies table-level settings from table, which must belong to a DataSet because
        ''' table.DataSet is read without a check. This overload adds no columns and sets no primary
        ''' key. CaseSensitive, Locale and Namespace are set only when they differ from the
        ''' DataSet's values.
        ''' </summary>
        Friend Sub New(ByVal table As DataTable)
            MyBase.New(table.TableName)
            If table.CaseSensitive <> table.DataSet.CaseSensitive Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            ' Locales are compared by their culture names through ToString rather than as objects.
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
        ''' Hidden from design-time property browsers; the value is simply Rows.Count.
        ''' </summary>
        <System.ComponentModel.Browsable(False)> _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property


        ''' <summary>
        ''' Throws when index lies outside 0 to Count - 1. The cast holds because NewRowFromBuilder
        ''' makes every row this table creates a ReviewTypeRow.
        ''' </summary>
        Public Default ReadOnly Property Item(ByVal index As Integer) As ReviewTypeRow
            Get
                Return CType(Me.Rows(index), ReviewTypeRow)
            End Get
        End Property

        Friend ReadOnly Property ReviewTypeIDColumn() As DataColumn
            Get
                Return Me.m_ReviewTypeIDColumn
            End Get
        End Property

        Friend ReadOnly Property NameColumn() As DataColumn
            Get
                Return Me.m_NameColumn
            End Get
        End Property

        ''' <summary>
        ''' Rows.Add throws if the row already belongs to a table or if its ReviewTypeID duplicates
        ''' an existing key. A row from NewReviewTypeRow that was never given an ID carries the
        ''' default 0.
        ''' </summary>
        Public Sub AddReviewTypeRow(ByVal row As ReviewTypeRow)
            Me.Rows.Add(row)
        End Sub 'AddReviewTypeRow

        ''' <summary>
        ''' Looks the value up through the primary key set in InitClass and returns Nothing when no
        ''' row matches. On a table with no PrimaryKey, Rows.Find throws MissingPrimaryKeyException.
        ''' </summary>
        Public Function FindByPrimaryKey(ByVal ReviewTypeID As Integer) As ReviewTypeRow
            Return CType(Me.Rows.Find(New Object() {ReviewTypeID}), ReviewTypeRow)
        End Function 'FindByPrimaryKey

        ''' <summary>
        ''' For Each over the table yields the rows of Rows typed as Object, so callers cast each
        ''' item to ReviewTypeRow.
        ''' </summary>
        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function 'IEnumerable.GetEnumerator

        ''' <summary>
        ''' Base Clone copies the schema into a fresh instance from CreateInstance. InitVars then
        ''' re-reads the fields by name so they point at the clone's own columns and not at columns
        ''' of this table.
        ''' </summary>
        Public Overrides Function Clone() As DataTable
            Dim cln As ReviewTypeTable = CType(MyBase.Clone, ReviewTypeTable)
            cln.InitVars()
            Return cln
        End Function 'Clone

        ''' <summary>
        ''' The base class calls this when it needs an empty table of this type, as in Clone, so the
        ''' copy is a ReviewTypeTable and the cast in Clone holds.
        ''' </summary>
        Protected Overrides Function CreateInstance() As DataTable
            Return New ReviewTypeTable
        End Function 'CreateInstance

        ''' <summary>
        ''' Columns returns Nothing for an unknown name, so a column renamed in InitClass must be
        ''' renamed here as well, or its field becomes Nothing.
        ''' </summary>
        Friend Sub InitVars()
            Me.m_ReviewTypeIDColumn = Me.Columns("ReviewTypeID")
            Me.m_NameColumn = Me.Columns("Name")
        End Sub 'InitVars

        ''' <summary>
        ''' Columns are added in the order ReviewTypeID, Name, and AddReviewTypeRow's ItemArray
        ''' depends on that order.
        ''' </summary>
        Private Sub InitClass()
            Me.m_ReviewTypeIDColumn = New DataColumn("ReviewTypeID", GetType(Integer), Nothing, System.Data.MappingType.Element)
            Me.Columns.Add(Me.m_ReviewTypeIDColumn)
            ' Assigning PrimaryKey a few lines later makes this column non-null and unique, which
            ' overrides this setting.
            Me.m_ReviewTypeIDColumn.AllowDBNull = True
            Me.m_ReviewTypeIDColumn.Caption = "Review Type"
            ' Every new row starts with ID 0, so when two rows are added without setting an ID,
            ' the second Rows.Add throws a ConstraintException.
            Me.m_ReviewTypeIDColumn.DefaultValue = 0
            Me.PrimaryKey = New DataColumn() {Me.m_ReviewTypeIDColumn}
            Me.m_NameColumn = New DataColumn("Name", GetType(String), Nothing, System.Data.MappingType.Element)
            Me.Columns.Add(Me.m_NameColumn)
            Me.m_NameColumn.AllowDBNull = True
            Me.m_NameColumn.Caption = "Name"
            Me.m_NameColumn.DefaultValue = String.Empty
        End Sub 'InitClass

        ''' <summary>
        ''' The row is detached; it joins the table only when it is passed to AddReviewTypeRow.
        ''' </summary>
        Public Function NewReviewTypeRow() As ReviewTypeRow
            Return CType(Me.NewRow, ReviewTypeRow)
        End Function 'NewReviewTypeRow

        ''' <summary>
        ''' The only place where this table's rows are constructed; changing the row class here also
        ''' means changing GetRowType and every cast.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New ReviewTypeRow(builder)
        End Function 'NewRowFromBuilder

        ''' <summary>
        ''' Tells the base class which row type to use when it allocates row arrays for this table.
        ''' </summary>
        Protected Overrides Function GetRowType() As System.Type
            Return GetType(ReviewTypeRow)
        End Function 'GetRowType

        ''' <summary>
        ''' Calling the base keeps the RowChanged event reaching its subscribers; any logic added
        ''' here should keep that call.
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
        ''' Rows.Remove deletes the row and accepts the change at once, so the row leaves no Deleted
        ''' state behind for a later update to send.
        ''' </summary>
        Public Sub RemoveReviewTypeRow(ByVal row As ReviewTypeRow)
            Me.Rows.Remove(row)
        End Sub 'RemoveReviewTypeRow

        ''' <summary>
        ''' Values are placed by column position, so the arguments follow InitClass order:
        ''' AddReviewTypeRow(2, "Peer") gives ReviewTypeID 2 and Name "Peer". A duplicate
        ''' ReviewTypeID makes Rows.Add throw a ConstraintException, and the row is not added.
        ''' </summary>
        Public Function AddReviewTypeRow(ByVal ReviewTypeID As Integer, ByVal Name As String) As ReviewTypeRow
            Dim rowReviewTypeRow As ReviewTypeRow = CType(Me.NewRow, ReviewTypeRow)
            rowReviewTypeRow.ItemArray = New Object() {ReviewTypeID, Name}
            Me.Rows.Add(rowReviewTypeRow)
            Return rowReviewTypeRow
        End Function 'AddReviewTypeRow
    End Class 'ReviewTypeTable

    ''' <summary>
    ''' Same layout as ReviewTypeTable, keyed on RoleID with a Name column.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Public Class RoleTable
        Inherits DataTable
        Implements IEnumerable

        Private m_RoleIDColumn As DataColumn
        Private m_NameColumn As DataColumn

        Friend Sub New()
            MyBase.New("RoleTable")
            Me.InitClass()
        End Sub 'New

        ''' <summary>
        ''' Needs table.DataSet to be set; only settings that differ from the DataSet's are copied,
        ''' and no columns or key are created.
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


        <System.ComponentModel.Browsable(False)> _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property


        Public Default ReadOnly Property Item(ByVal index As Integer) As RoleRow
            Get
                Return CType(Me.Rows(index), RoleRow)
            End Get
        End Property

        Friend ReadOnly Property RoleIDColumn() As DataColumn
            Get
                Return Me.m_RoleIDColumn
            End Get
        End Property

        Friend ReadOnly Property NameColumn() As DataColumn
            Get
                Return Me.m_NameColumn
            End Get
        End Property

        Public Sub AddRoleRow(ByVal row As RoleRow)
            Me.Rows.Add(row)
        End Sub 'AddRoleRow

        ''' <summary>
        ''' Returns Nothing when no RoleID matches. Needs the PrimaryKey that InitClass sets.
        ''' </summary>
        Public Function FindByPrimaryKey(ByVal RoleID As Integer) As RoleRow
            Return CType(Me.Rows.Find(New Object() {RoleID}), RoleRow)
        End Function 'FindByPrimaryKey

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function 'IEnumerable.GetEnumerator

        ''' <summary>
        ''' InitVars re-binds m_RoleIDColumn and m_NameColumn to the clone's columns after the base
        ''' copy.
        ''' </summary>
        Public Overrides Function Clone() As DataTable
            Dim cln As RoleTable = CType(MyBase.Clone, RoleTable)
            cln.InitVars()
            Return cln
        End Function 'Clone

        Protected Overrides Function CreateInstance() As DataTable
            Return New RoleTable
        End Function 'CreateInstance

        ''' <summary>
        ''' The names must match those used in InitClass, or the fields end up Nothing.
        ''' </summary>
        Friend Sub InitVars()
            Me.m_RoleIDColumn = Me.Columns("RoleID")
            Me.m_NameColumn = Me.Columns("Name")
        End Sub 'InitVars

        Private Sub InitClass()
            Me.m_RoleIDColumn = New DataColumn("RoleID", GetType(Integer), Nothing, System.Data.MappingType.Element)
            Me.Columns.Add(Me.m_RoleIDColumn)
            Me.m_RoleIDColumn.AllowDBNull = True
            Me.m_RoleIDColumn.Caption = "Role"
            ' The default 0 means that, unless an ID is set, only one new row can be added before
            ' key 0 is taken.
            Me.m_RoleIDColumn.DefaultValue = 0
            ' This assignment makes RoleID non-null and unique, whatever AllowDBNull said above.
            Me.PrimaryKey = New DataColumn() {Me.m_RoleIDColumn}
            Me.m_NameColumn = New DataColumn("Name", GetType(String), Nothing, System.Data.MappingType.Element)
            Me.Columns.Add(Me.m_NameColumn)
            Me.m_NameColumn.AllowDBNull = True
            Me.m_NameColumn.Caption = "Name"
            Me.m_NameColumn.DefaultValue = String.Empty
        End Sub 'InitClass

        Public Function NewRoleRow() As RoleRow
            Return CType(Me.NewRow, RoleRow)
        End Function 'NewRoleRow

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New RoleRow(builder)
        End Function 'NewRowFromBuilder

        Protected Overrides Function GetRowType() As System.Type
            Return GetType(RoleRow)
        End Function 'GetRowType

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
        ''' The row is removed and its change accepted in one step.
        ''' </summary>
        Public Sub RemoveRoleRow(ByVal row As RoleRow)
            Me.Rows.Remove(row)
        End Sub 'RemoveRoleRow

        ''' <summary>
        ''' Argument order matches column order: AddRoleRow(5, "Lead") stores RoleID 5 and Name
        ''' "Lead".
        ''' </summary>
        Public Function AddRoleRow(ByVal RoleID As Integer, ByVal Name As String) As RoleRow
            Dim rowRoleRow As RoleRow = CType(Me.NewRow, RoleRow)
            rowRoleRow.ItemArray = New Object() {RoleID, Name}
            Me.Rows.Add(rowRoleRow)
            Return rowRoleRow
        End Function 'AddRoleRow
    End Class 'RoleTable

    ''' <summary>
    ''' Keyed on ScoreID, with CategoryID and ReviewID integers, a DateStamp and a Double Value.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Public Class ScoreTable
        Inherits DataTable
        Implements IEnumerable

        ''' <summary>
        ''' Five column references, filled by InitClass or by InitVars after Clone.
        ''' </summary>
        Private m_ScoreIDColumn As DataColumn
        Private m_CategoryIDColumn As DataColumn
        Private m_DateStampColumn As DataColumn
        Private m_ReviewIDColumn As DataColumn
        Private m_ValueColumn As DataColumn

        Friend Sub New()
            MyBase.New("ScoreTable")
            Me.InitClass()
        End Sub 'New

        ''' <summary>
        ''' Creates no columns and no key, so every column field stays Nothing until InitVars runs
        ''' against columns added later.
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


        <System.ComponentModel.Browsable(False)> _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property


        Public Default ReadOnly Property Item(ByVal index As Integer) As ScoreRow
            Get
                Return CType(Me.Rows(index), ScoreRow)
            End Get
        End Property

        Friend ReadOnly Property ScoreIDColumn() As DataColumn
            Get
                Return Me.m_ScoreIDColumn
            End Get
        End Property

        Friend ReadOnly Property CategoryIDColumn() As DataColumn
            Get
                Return Me.m_CategoryIDColumn
            End Get
        End Property

        Friend ReadOnly Property DateStampColumn() As DataColumn
            Get
                Return Me.m_DateStampColumn
            End Get
        End Property

        Friend ReadOnly Property ReviewIDColumn() As DataColumn
            Get
                Return Me.m_ReviewIDColumn
            End Get
        End Property

        Friend ReadOnly Property ValueColumn() As DataColumn
            Get
                Return Me.m_ValueColumn
            End Get
        End Property

        Public Sub AddScoreRow(ByVal row As ScoreRow)
            Me.Rows.Add(row)
        End Sub 'AddScoreRow

        ''' <summary>
        ''' Returns Nothing for an unknown ScoreID; CategoryID and ReviewID are not indexed, so
        ''' looking rows up by them needs a Select or a scan.
        ''' </summary>
        Public Function FindByPrimaryKey(ByVal ScoreID As Integer) As ScoreRow
            Return CType(Me.Rows.Find(New Object() {ScoreID}), ScoreRow)
        End Function 'FindByPrimaryKey

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function 'IEnumerable.GetEnumerator

        ''' <summary>
        ''' After the base copy, InitVars points all five fields at the clone's columns.
        ''' </summary>
        Public Overrides Function Clone() As DataTable
            Dim cln As ScoreTable = CType(MyBase.Clone, ScoreTable)
            cln.InitVars()
            Return cln
        End Function 'Clone

        Protected Overrides Function CreateInstance() As DataTable
            Return New ScoreTable
        End Function 'CreateInstance

        ''' <summary>
        ''' Each lookup uses the exact column name from InitClass; a mismatch leaves that field
        ''' Nothing.
        ''' </summary>
        Friend Sub InitVars()
            Me.m_ScoreIDColumn = Me.Columns("ScoreID")
            Me.m_CategoryIDColumn = Me.Columns("CategoryID")
            Me.m_DateStampColumn = Me.Columns("DateStamp")
            Me.m_ReviewIDColumn = Me.Columns("ReviewID")
            Me.m_ValueColumn = Me.Columns("Value")
        End Sub 'InitVars

        ''' <summary>
        ''' Column order is ScoreID, CategoryID, DateStamp, ReviewID, Value, and AddScoreRow's
        ''' ItemArray relies on it.
        ''' </summary>
        Private Sub InitClass()
            Me.m_ScoreIDColumn = New DataColumn("ScoreID", GetType(Integer), Nothing, System.Data.MappingType.Element)
            Me.Columns.Add(Me.m_ScoreIDColumn)
            Me.m_ScoreIDColumn.AllowDBNull = True
            Me.m_ScoreIDColumn.Caption = "Score"
            Me.m_ScoreIDColumn.DefaultValue = 0
            ' ScoreID becomes non-null and unique here; the default 0 set just above collides as
            ' soon as a second row is added without an ID.
            Me.PrimaryKey = New DataColumn() {Me.m_ScoreIDColumn}
            Me.m_CategoryIDColumn = New DataColumn("CategoryID", GetType(Integer), Nothing, System.Data.MappingType.Element)
            Me.Columns.Add(Me.m_CategoryIDColumn)
            Me.m_CategoryIDColumn.AllowDBNull = True
            Me.m_CategoryIDColumn.Caption = "Category"
            Me.m_CategoryIDColumn.DefaultValue = 0
            ' DateStamp holds a DateTime and may be null, since it is not part of the key.
            Me.m_DateStampColumn = New DataColumn("DateStamp", GetType(DateTime), Nothing, System.Data.MappingType.Element)
            Me.Columns.Add(Me.m_DateStampColumn)
            Me.m_DateStampColumn.AllowDBNull = True
            Me.m_DateStampColumn.Caption = "Date Stamp"
            ' NewScoreRow reads DateTime.Now again, so a row that never sets DateStamp gets the
            ' time it was created.
            Me.m_DateStampColumn.DefaultValue = DateTime.Now
            Me.m_ReviewIDColumn = New DataColumn("ReviewID", GetType(Integer), Nothing, System.Data.MappingType.Element)
            Me.Columns.Add(Me.m_ReviewIDColumn)
            Me.m_ReviewIDColumn.AllowDBNull = True
            Me.m_ReviewIDColumn.Caption = "Review"
            Me.m_ReviewIDColumn.DefaultValue = 0
            Me.m_ValueColumn = New DataColumn("Value", GetType(Double), Nothing, System.Data.MappingType.Element)
            Me.Columns.Add(Me.m_ValueColumn)
            Me.m_ValueColumn.AllowDBNull = True
            Me.m_ValueColumn.Caption = "Value"
            ' The Integer 0 is converted to the column's Double type when it is assigned as the
            ' default.
            Me.m_ValueColumn.DefaultValue = 0
        End Sub 'InitClass

        Public Function NewScoreRow() As ScoreRow
            ' This is the only member that refreshes the default. Rows from a direct NewRow call
            ' keep the time of the last refresh or of InitClass, and AddScoreRow replaces
            ' DateStamp from its argument anyway.
            Me.m_DateStampColumn.DefaultValue = DateTime.Now
            Return CType(Me.NewRow, ScoreRow)
        End Function 'NewScoreRow

        ''' <summary>
        ''' Makes NewRow return a ScoreRow, which is what the casts in NewScoreRow and Item rely on.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New ScoreRow(builder)
        End Function 'NewRowFromBuilder

        Protected Overrides Function GetRowType() As System.Type
            Return GetType(ScoreRow)
        End Function 'GetRowType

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

        Public Sub RemoveScoreRow(ByVal row As ScoreRow)
            Me.Rows.Remove(row)
        End Sub 'RemoveScoreRow

        ''' <summary>
        ''' Arguments map to columns in order: AddScoreRow(10, 4, d, 7, 3.5) stores ScoreID 10,
        ''' CategoryID 4, DateStamp d, ReviewID 7 and Value 3.5. Because NewRow is called here
        ''' rather than NewScoreRow, the DateStamp default is not refreshed, but it is overwritten
        ''' by d.
        ''' </summary>
        Public Function AddScoreRow(ByVal ScoreID As Integer, ByVal CategoryID As Integer, ByVal DateStamp As Date, ByVal ReviewID As Integer, ByVal Value As Double) As ScoreRow
            Dim rowScoreRow As ScoreRow = CType(Me.NewRow, ScoreRow)
            rowScoreRow.ItemArray = New Object() {ScoreID, CategoryID, DateStamp, ReviewID, _
                    Value}
            Me.Rows.Add(rowScoreRow)
            Return rowScoreRow
        End Function 'AddScoreRow
    End Class 'ScoreTable

    ''' <summary>
    ''' Keyed on StatusID, with Blue, Green, Red and StatusTypeID integers and a Name.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Public Class StatusTable
        Inherits DataTable
        Implements IEnumerable

        Private m_StatusIDColumn As DataColumn
        Private m_BlueColumn As DataColumn
        Private m_GreenColumn As DataColumn
        Private m_NameColumn As DataColumn
        Private m_RedColumn As DataColumn
        Private m_StatusTypeIDColumn As DataColumn

        Friend Sub New()
            MyBase.New("StatusTable")
            Me.InitClass()
        End Sub 'New

        ''' <summary>
        ''' Copies only table-level settings; it needs table.DataSet to be set and creates neither
        ''' columns nor a key.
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


        <System.ComponentModel.Browsable(False)> _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property


        Public Default ReadOnly Property Item(ByVal index As Integer) As StatusRow
            Get
                Return CType(Me.Rows(index), StatusRow)
            End Get
        End Property

        Friend ReadOnly Property StatusIDColumn() As DataColumn
            Get
                Return Me.m_StatusIDColumn
            End Get
        End Property

        Friend ReadOnly Property BlueColumn() As DataColumn
            Get
                Return Me.m_BlueColumn
            End Get
        End Property

        Friend ReadOnly Property GreenColumn() As DataColumn
            Get
                Return Me.m_GreenColumn
            End Get
        End Property

        Friend ReadOnly Property NameColumn() As DataColumn
            Get
                Return Me.m_NameColumn
            End Get
        End Property

        Friend ReadOnly Property RedColumn() As DataColumn
            Get
                Return Me.m_RedColumn
            End Get
        End Property

        Friend ReadOnly Property StatusTypeIDColumn() As DataColumn
            Get
                Return Me.m_StatusTypeIDColumn
            End Get
        End Property

        Public Sub AddStatusRow(ByVal row As StatusRow)
            Me.Rows.Add(row)
        End Sub 'AddStatusRow

        ''' <summary>
        ''' Returns Nothing when no row has that StatusID.
        ''' </summary>
        Public Function FindByPrimaryKey(ByVal StatusID As Integer) As StatusRow
            Return CType(Me.Rows.Find(New Object() {StatusID}), StatusRow)
        End Function 'FindByPrimaryKey

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function 'IEnumerable.GetEnumerator

        ''' <summary>
        ''' InitVars re-binds all six column fields to the clone's own columns.
        ''' </summary>
        Public Overrides Function Clone() As DataTable
            Dim cln As StatusTable = CType(MyBase.Clone, StatusTable)
            cln.InitVars()
            Return cln
        End Function 'Clone

        Protected Overrides Function CreateInstance() As DataTable
            Return New StatusTable
        End Function 'CreateInstance

        ''' <summary>
        ''' The names must stay in step with InitClass; a misspelled one makes its field Nothing.
        ''' </summary>
        Friend Sub InitVars()
            Me.m_StatusIDColumn = Me.Columns("StatusID")
            Me.m_BlueColumn = Me.Columns("Blue")
            Me.m_GreenColumn = Me.Columns("Green")
            Me.m_NameColumn = Me.Columns("Name")
            Me.m_RedColumn = Me.Columns("Red")
            Me.m_StatusTypeIDColumn = Me.Columns("StatusTypeID")
        End Sub 'InitVars

        ''' <summary>
        ''' Columns are added as StatusID, Blue, Green, Name, Red, StatusTypeID, so Name sits
        ''' between Green and Red and AddStatusRow's parameters follow that order.
        ''' </summary>
        Private Sub InitClass()
            Me.m_StatusIDColumn = New DataColumn("StatusID", GetType(Integer), Nothing, System.Data.MappingType.Element)
            Me.Columns.Add(Me.m_StatusIDColumn)
            Me.m_StatusIDColumn.AllowDBNull = True
            Me.m_StatusIDColumn.Caption = "Status"
            Me.m_StatusIDColumn.DefaultValue = 0
            Me.PrimaryKey = New DataColumn() {Me.m_StatusIDColumn}
            ' No range is set on Blue, Green or Red, so any Integer value is stored as given.
            Me.m_BlueColumn = New DataColumn("Blue", GetType(Integer), Nothing, System.Data.MappingType.Element)
            Me.Columns.Add(Me.m_BlueColumn)
            Me.m_BlueColumn.AllowDBNull = True
            Me.m_BlueColumn.Caption = "Blue"
            Me.m_BlueColumn.DefaultValue = 0
            Me.m_GreenColumn = New DataColumn("Green", GetType(Integer), Nothing, System.Data.MappingType.Element)
            Me.Columns.Add(Me.m_GreenColumn)
            Me.m_GreenColumn.AllowDBNull = True
            Me.m_GreenColumn.Caption = "Green"
            Me.m_GreenColumn.DefaultValue = 0
            Me.m_NameColumn = New DataColumn("Name", GetType(String), Nothing, System.Data.MappingType.Element)
            Me.Columns.Add(Me.m_NameColumn)
            Me.m_NameColumn.AllowDBNull = True
            Me.m_NameColumn.Caption = "Name"
            Me.m_NameColumn.DefaultValue = String.Empty
            Me.m_RedColumn = New DataColumn("Red", GetType(Integer), Nothing, System.Data.MappingType.Element)
            Me.Columns.Add(Me.m_RedColumn)
            Me.m_RedColumn.AllowDBNull = True
            Me.m_RedColumn.Caption = "Red"
            Me.m_RedColumn.DefaultValue = 0
            ' StatusTypeID is a plain Integer column with no relation or constraint defined here,
            ' so values that match no StatusTypeTable row are accepted.
            Me.m_StatusTypeIDColumn = New DataColumn("StatusTypeID", GetType(Integer), Nothing, System.Data.MappingType.Element)
            Me.Columns.Add(Me.m_StatusTypeIDColumn)
            Me.m_StatusTypeIDColumn.AllowDBNull = True
            Me.m_StatusTypeIDColumn.Caption = "Status Type"
            Me.m_StatusTypeIDColumn.DefaultValue = 0
        End Sub 'InitClass

        ''' <summary>
        ''' Returns a detached StatusRow with 0 in every integer column and an empty Name.
        ''' </summary>
        Public Function NewStatusRow() As StatusRow
            Return CType(Me.NewRow, StatusRow)
        End Function 'NewStatusRow

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New StatusRow(builder)
        End Function 'NewRowFromBuilder

        Protected Overrides Function GetRowType() As System.Type
            Return GetType(StatusRow)
        End Function 'GetRowType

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
        ''' Removes the row and accepts the change in one step, so no deletion is left pending.
        ''' </summary>
        Public Sub RemoveStatusRow(ByVal row As StatusRow)
            Me.Rows.Remove(row)
        End Sub 'RemoveStatusRow

        ''' <summary>
        ''' Values go in column order: AddStatusRow(3, 255, 0, "Late", 0, 1) stores StatusID 3, Blue
        ''' 255, Green 0, Name "Late", Red 0 and StatusTypeID 1. A duplicate StatusID throws a
        ''' ConstraintException on Rows.Add.
        ''' </summary>
        Public Function AddStatusRow(ByVal StatusID As Integer, ByVal Blue As Integer, ByVal Green As Integer, ByVal Name As String, ByVal Red As Integer, ByVal StatusTypeID As Integer) As StatusRow
            Dim rowStatusRow As StatusRow = CType(Me.NewRow, StatusRow)
            rowStatusRow.ItemArray = New Object() {StatusID, Blue, Green, Name, Red, _
                    StatusTypeID}
            Me.Rows.Add(rowStatusRow)
            Return rowStatusRow
        End Function 'AddStatusRow
    End Class 'StatusTable

    ''' <summary>
    ''' Keyed on StatusTypeID with a Name, the same two-column shape as ReviewTypeTable and
    ''' RoleTable.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Public Class StatusTypeTable
        Inherits DataTable
        Implements IEnumerable

        Private m_StatusTypeIDColumn As DataColumn
        Private m_NameColumn As DataColumn

        Friend Sub New()
            MyBase.New("StatusTypeTable")
            Me.InitClass()
        End Sub 'New

        ''' <summary>
        ''' Needs table.DataSet to be set; no columns or primary key are created here.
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


        <System.ComponentModel.Browsable(False)> _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property


        Public Default ReadOnly Property Item(ByVal index As Integer) As StatusTypeRow
            Get
                Return CType(Me.Rows(index), StatusTypeRow)
            End Get
        End Property

        Friend ReadOnly Property StatusTypeIDColumn() As DataColumn
            Get
                Return Me.m_StatusTypeIDColumn
            End Get
        End Property

        Friend ReadOnly Property NameColumn() As DataColumn
            Get
                Return Me.m_NameColumn
            End Get
        End Property

        Public Sub AddStatusTypeRow(ByVal row As StatusTypeRow)
            Me.Rows.Add(row)
        End Sub 'AddStatusTypeRow

        ''' <summary>
        ''' Returns Nothing when no row has that StatusTypeID; needs the PrimaryKey from InitClass.
        ''' </summary>
        Public Function FindByPrimaryKey(ByVal StatusTypeID As Integer) As StatusTypeRow
            Return CType(Me.Rows.Find(New Object() {StatusTypeID}), StatusTypeRow)
        End Function 'FindByPrimaryKey

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function 'IEnumerable.GetEnumerator

        ''' <summary>
        ''' InitVars points the two fields at the clone's columns after the base copy.
        ''' </summary>
        Public Overrides Function Clone() As DataTable
            Dim cln As StatusTypeTable = CType(MyBase.Clone, StatusTypeTable)
            cln.InitVars()
            Return cln
        End Function 'Clone

        Protected Overrides Function CreateInstance() As DataTable
            Return New StatusTypeTable
        End Function 'CreateInstance

        ''' <summary>
        ''' The names must match InitClass, or the fields end up Nothing.
        ''' </summary>
        Friend Sub InitVars()
            Me.m_StatusTypeIDColumn = Me.Columns("StatusTypeID")
            Me.m_NameColumn = Me.Columns("Name")
        End Sub 'InitVars

        ''' <summary>
        ''' StatusTypeID is added first and Name second, the order AddStatusTypeRow's ItemArray
        ''' uses.
        ''' </summary>
        Private Sub InitClass()
            Me.m_StatusTypeIDColumn = New DataColumn("StatusTypeID", GetType(Integer), Nothing, System.Data.MappingType.Element)
            Me.Columns.Add(Me.m_StatusTypeIDColumn)
            Me.m_StatusTypeIDColumn.AllowDBNull = True
            Me.m_StatusTypeIDColumn.Caption = "Status Type"
            Me.m_StatusTypeIDColumn.DefaultValue = 0
            ' Makes StatusTypeID non-null and unique; with a default of 0, only one row can be
            ' added before an explicit ID is needed.
            Me.PrimaryKey = New DataColumn() {Me.m_StatusTypeIDColumn}
            Me.m_NameColumn = New DataColumn("Name", GetType(String), Nothing, System.Data.MappingType.Element)
            Me.Columns.Add(Me.m_NameColumn)
            Me.m_NameColumn.AllowDBNull = True
            Me.m_NameColumn.Caption = "Name"
            Me.m_NameColumn.DefaultValue = String.Empty
        End Sub 'InitClass

        ''' <summary>
        ''' The cast holds because NewRowFromBuilder below builds a StatusTypeRow.
        ''' </summary>
        Public Function NewStatusTypeRow() As StatusTypeRow
            Return CType(Me.NewRow, StatusTypeRow)
        End Function 'NewStatusTypeRow

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New StatusTypeRow(builder)
        End Function 'NewRowFromBuilder

        Protected Overrides Function GetRowType() As System.Type
            Return GetType(StatusTypeRow)
        End Function 'GetRowType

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
        ''' Rows.Remove deletes and accepts at once, so the row is gone without a pending deletion.
        ''' </summary>
        Public Sub RemoveStatusTypeRow(ByVal row As StatusTypeRow)
            Me.Rows.Remove(row)
        End Sub 'RemoveStatusTypeRow

        ''' <summary>
        ''' AddStatusTypeRow(1, "Open") stores StatusTypeID 1 and Name "Open"; adding 1 again throws
        ''' a ConstraintException and leaves the table unchanged.
        ''' </summary>
        Public Function AddStatusTypeRow(ByVal StatusTypeID As Integer, ByVal Name As String) As StatusTypeRow
            Dim rowStatusTypeRow As StatusTypeRow = CType(Me.NewRow, StatusTypeRow)
            rowStatusTypeRow.ItemArray = New Object() {StatusTypeID, Name}
            Me.Rows.Add(rowStatusTypeRow)
            Return rowStatusTypeRow
        End Function 'AddStatusTypeRow
    End Class 'StatusTypeTable
End Namespace
