' Defines five typed ADO.NET DataTable classes (LoginTable, LogTable, LogTypeTable,
' MobilityTypeTable and PermissionTable), each fixing its columns, a single integer primary key
' and column defaults, and producing rows of its own typed row class. A table made with the
' parameterless constructor builds its schema in InitClass. The copy constructor only takes
' table-level settings from a source table and leaves column binding to InitVars, which must run
' once the columns exist. Clone relies on CreateInstance and InitVars so that a copy's cached
' column fields point at its own columns. Rows are made through NewRow, which DataTable routes to
' NewRowFromBuilder, and are then added, found by key or removed through thin wrappers over Rows.
Option Explicit On
Option Strict On

Namespace Schema

#Region " LoginTable "

    ''' <summary>
    ''' Typed table of login records, one per LoginID, holding an answer, question, password, reset
    ''' flag, user reference and timestamp. DebuggerStepThrough makes the debugger step over its
    ''' members rather than into them.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Public Class LoginTable
        Inherits DataTable
        Implements System.Collections.IEnumerable

        ''' <summary>
        ''' Cached references to the seven columns, filled by InitClass for a new table or by
        ''' InitVars after cloning; until one of those runs, these fields and the Friend properties
        ''' returning them are Nothing.
        ''' </summary>
        Private m_LoginIDColumn As DataColumn
        Private m_AnswerColumn As DataColumn
        Private m_DateStampColumn As DataColumn
        Private m_IsResetColumn As DataColumn
        Private m_PasswordColumn As DataColumn
        Private m_QuestionColumn As DataColumn
        Private m_UserIDColumn As DataColumn

        ''' <summary>
        ''' Names the table "LoginTable" and builds its full schema; CreateInstance uses this
        ''' constructor, so clones start here too.
        ''' </summary>
        Friend Sub New()
            MyBase.New("LoginTable")
            Me.InitClass()
        End Sub

        ''' <summary>
        ''' Takes table-level settings from an existing table but adds no columns, so the column
        ''' fields stay Nothing until InitVars runs on a table that has the named columns. The
        ''' source must belong to a DataSet, because its DataSet's settings are read in each
        ''' comparison.
        ''' </summary>
        Friend Sub New(ByVal table As DataTable)
            MyBase.New(table.TableName)

            ' A setting is copied only where the source overrides its DataSet; when they match,
            ' this table keeps the value it inherits once placed in a DataSet.
            If table.CaseSensitive <> table.DataSet.CaseSensitive Then
                Me.CaseSensitive = table.CaseSensitive
            End If

            ' Locales are compared by culture name: a source set to fr-FR inside an en-US DataSet
            ' differs, so fr-FR is copied, while en-US inside en-US is skipped.
            If table.Locale.ToString() <> table.DataSet.Locale.ToString() Then
                Me.Locale = table.Locale
            End If

            ' Same rule for the XML namespace used when the table is written as XML.
            If table.Namespace <> table.DataSet.Namespace Then
                Me.Namespace = table.Namespace
            End If

            ' These three settings are copied with no comparison against the DataSet.
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
            Me.DisplayExpression = table.DisplayExpression
        End Sub

        ''' <summary>
        ''' Counts every row in Rows, including rows marked Deleted but not yet accepted;
        ''' Browsable(False) hides it from property grids and designers.
        ''' </summary>
        <System.ComponentModel.Browsable(False)> _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        ''' <summary>
        ''' Positional access in Rows order; the cast holds for rows made by this table because
        ''' NewRowFromBuilder builds LoginRow, and an index outside 0 to Count - 1 throws.
        ''' </summary>
        Public Default ReadOnly Property Item(ByVal index As Integer) As LoginRow
            Get
                Return CType(Me.Rows(index), LoginRow)
            End Get
        End Property

        ''' <summary>
        ''' The Friend column properties hand out the cached DataColumn objects inside the assembly
        ''' without a lookup by name.
        ''' </summary>
        Friend ReadOnly Property LoginIDColumn() As DataColumn
            Get
                Return Me.m_LoginIDColumn
            End Get
        End Property

        Friend ReadOnly Property AnswerColumn() As DataColumn
            Get
                Return Me.m_AnswerColumn
            End Get
        End Property

        Friend ReadOnly Property DateStampColumn() As DataColumn
            Get
                Return Me.m_DateStampColumn
            End Get
        End Property

        Friend ReadOnly Property IsResetColumn() As DataColumn
            Get
                Return Me.m_IsResetColumn
            End Get
        End Property

        Friend ReadOnly Property PasswordColumn() As DataColumn
            Get
                Return Me.m_PasswordColumn
            End Get
        End Property

        Friend ReadOnly Property QuestionColumn() As DataColumn
            Get
                Return Me.m_QuestionColumn
            End Get
        End Property

        Friend ReadOnly Property UserIDColumn() As DataColumn
            Get
                Return Me.m_UserIDColumn
            End Get
        End Property

        ''' <summary>
        ''' Accepts a row made by this table's NewRow or NewLoginRow; a row owned by another table,
        ''' or one whose LoginID already exists, makes Rows.Add throw.
        ''' </summary>
        Public Sub AddLoginRow(ByVal row As LoginRow)
            Me.Rows.Add(row)
        End Sub

        ''' <summary>
        ''' The key is wrapped in a one-element array because the primary key has exactly one
        ''' column; FindByPrimaryKey(7) on a table holding only LoginIDs 1 and 2 returns Nothing.
        ''' </summary>
        Public Function FindByPrimaryKey(ByVal LoginID As Integer) As LoginRow
            Return CType(Me.Rows.Find(New Object() {LoginID}), LoginRow)
        End Function

        ''' <summary>
        ''' Lets For Each walk the rows directly; items come back typed as Object, so callers cast
        ''' each to LoginRow.
        ''' </summary>
        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator()
        End Function

        ''' <summary>
        ''' Base Clone copies the schema but not the rows, building the copy through CreateInstance.
        ''' </summary>
        Public Overrides Function Clone() As DataTable
            Dim cln As LoginTable = CType(MyBase.Clone(), LoginTable)
            ' Rebinds the copy's fields to its own columns so its column properties do not point
            ' at this table's columns.
            cln.InitVars()
            Return cln
        End Function

        ''' <summary>
        ''' DataTable calls this when it needs an empty table of the same type, as in Clone, so the
        ''' copy is a LoginTable rather than a plain DataTable.
        ''' </summary>
        Protected Overrides Function CreateInstance() As DataTable
            Return New LoginTable()
        End Function

        ''' <summary>
        ''' Looks each column up by name; a name that is not present leaves its field Nothing, so
        ''' these names must match the ones created in InitClass.
        ''' </summary>
        Friend Sub InitVars()
            Me.m_LoginIDColumn = MyBase.Columns("LoginID")
            Me.m_AnswerColumn = MyBase.Columns("Answer")
            Me.m_DateStampColumn = MyBase.Columns("DateStamp")
            Me.m_IsResetColumn = MyBase.Columns("IsReset")
            Me.m_PasswordColumn = MyBase.Columns("Password")
            Me.m_QuestionColumn = MyBase.Columns("Question")
            Me.m_UserIDColumn = MyBase.Columns("UserID")
        End Sub

        ''' <summary>
        ''' Adds the columns in the order LoginID, Answer, DateStamp, IsReset, Password, Question,
        ''' UserID, which is the order AddLoginRow's ItemArray relies on.
        ''' </summary>
        Private Sub InitClass()
            Me.m_LoginIDColumn = New DataColumn("LoginID", GetType(System.Int32), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.m_LoginIDColumn)
            Me.m_LoginIDColumn.AllowDBNull = True
            Me.m_LoginIDColumn.Caption = "Login"
            Me.m_LoginIDColumn.DefaultValue = 0
            ' Making LoginID the primary key forces it unique and non-null, overriding the
            ' AllowDBNull just set, and enables FindByPrimaryKey. With the default of 0, a second
            ' row added without its own LoginID collides with the first and Add throws.
            Me.PrimaryKey = New DataColumn() {Me.m_LoginIDColumn}

            Me.m_AnswerColumn = New DataColumn("Answer", GetType(System.String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.m_AnswerColumn)
            Me.m_AnswerColumn.AllowDBNull = True
            Me.m_AnswerColumn.Caption = "Answer"
            Me.m_AnswerColumn.DefaultValue = String.Empty

            Me.m_DateStampColumn = New DataColumn("DateStamp", GetType(System.DateTime), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.m_DateStampColumn)
            Me.m_DateStampColumn.AllowDBNull = True
            Me.m_DateStampColumn.Caption = "Date Stamp"
            ' NewLoginRow reads DateTime.Now again, so a row without its own value gets its own
            ' creation time.
            Me.m_DateStampColumn.DefaultValue = DateTime.Now

            Me.m_IsResetColumn = New DataColumn("IsReset", GetType(System.Boolean), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.m_IsResetColumn)
            Me.m_IsResetColumn.AllowDBNull = True
            Me.m_IsResetColumn.Caption = "Is Reset"
            ' The default is given as the string "False"; the column converts it to its Boolean
            ' type, so new rows start with IsReset False.
            Me.m_IsResetColumn.DefaultValue = False.ToString

            Me.m_PasswordColumn = New DataColumn("Password", GetType(System.String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.m_PasswordColumn)
            Me.m_PasswordColumn.AllowDBNull = True
            Me.m_PasswordColumn.Caption = "Password"
            Me.m_PasswordColumn.DefaultValue = String.Empty

            Me.m_QuestionColumn = New DataColumn("Question", GetType(System.String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.m_QuestionColumn)
            Me.m_QuestionColumn.AllowDBNull = True
            Me.m_QuestionColumn.Caption = "Question"
            Me.m_QuestionColumn.DefaultValue = String.Empty

            Me.m_UserIDColumn = New DataColumn("UserID", GetType(System.Int32), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.m_UserIDColumn)
            Me.m_UserIDColumn.AllowDBNull = True
            Me.m_UserIDColumn.Caption = "User"
            Me.m_UserIDColumn.DefaultValue = 0
        End Sub

        ''' <summary>
        ''' The default is refreshed before NewRow because NewRow copies column defaults into the
        ''' row when it is created; the returned row stays detached until passed to AddLoginRow.
        ''' </summary>
        Public Function NewLoginRow() As LoginRow
            Me.m_DateStampColumn.DefaultValue = DateTime.Now
            Return CType(Me.NewRow(), LoginRow)
        End Function

        ''' <summary>
        ''' DataTable builds each new row through this override, so rows from NewRow are LoginRow
        ''' instances, which the casts in Item, FindByPrimaryKey and NewLoginRow depend on.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New LoginRow(builder)
        End Function

        ''' <summary>
        ''' Reports LoginRow as this table's row type, matching what NewRowFromBuilder creates.
        ''' </summary>
        Protected Overrides Function GetRowType() As System.Type
            Return GetType(LoginRow)
        End Function

        ''' <summary>
        ''' These four event overrides only call the base, so RowChanging, RowChanged, RowDeleting
        ''' and RowDeleted reach handlers exactly as in a plain DataTable.
        ''' </summary>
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

        ''' <summary>
        ''' Rows.Remove takes the row out at once instead of marking it Deleted, so the removal is
        ''' not kept as a pending change.
        ''' </summary>
        Public Sub RemoveLoginRow(ByVal row As LoginRow)
            Me.Rows.Remove(row)
        End Sub

        ''' <summary>
        ''' Builds, fills and adds a row in one call; it uses NewRow directly, so the DateStamp
        ''' default is not refreshed, but the DateStamp argument replaces it anyway.
        ''' </summary>
        Public Function AddLoginRow(ByVal LoginID As Integer, ByVal Answer As String, ByVal DateStamp As Date, ByVal IsReset As Boolean, ByVal Password As String, ByVal Question As String, ByVal UserID As Integer) As LoginRow
            Dim rowLoginRow As LoginRow = CType(Me.NewRow, LoginRow)
            ' ItemArray assigns by position, so this order must match InitClass; values are
            ' converted to each column's type, and Add throws if LoginID duplicates an existing
            ' row.
            rowLoginRow.ItemArray = New Object() {LoginID, Answer, DateStamp, IsReset, Password, Question, UserID}
            Me.Rows.Add(rowLoginRow)
            Return rowLoginRow
        End Function
    End Class

#End Region

#Region " LogTable "

    ''' <summary>
    ''' Typed table of log entries keyed by LogID, each with a timestamp, description, name and
    ''' integer references to a document, a log type and a user; built, cloned and filled the same
    ''' way as LoginTable.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Public Class LogTable
        Inherits DataTable
        Implements System.Collections.IEnumerable

        ''' <summary>
        ''' Column fields set by InitClass, or by InitVars after Clone; Nothing before either runs.
        ''' </summary>
        Private m_LogIDColumn As DataColumn
        Private m_DateStampColumn As DataColumn
        Private m_DescriptionColumn As DataColumn
        Private m_DocumentIDColumn As DataColumn
        Private m_LogTypeIDColumn As DataColumn
        Private m_NameColumn As DataColumn
        Private m_UserIDColumn As DataColumn

        ''' <summary>
        ''' Creates an empty "LogTable" with its full schema; this is also the path CreateInstance
        ''' takes.
        ''' </summary>
        Friend Sub New()
            MyBase.New("LogTable")
            Me.InitClass()
        End Sub

        ''' <summary>
        ''' Takes only table-level settings from a source that must belong to a DataSet; no columns
        ''' are created, so InitVars must follow once columns exist.
        ''' </summary>
        Friend Sub New(ByVal table As DataTable)
            MyBase.New(table.TableName)

            ' CaseSensitive, Locale and Namespace are copied only where the source differs from
            ' its DataSet; matching values are left to be inherited.
            If table.CaseSensitive <> table.DataSet.CaseSensitive Then
                Me.CaseSensitive = table.CaseSensitive
            End If

            If table.Locale.ToString() <> table.DataSet.Locale.ToString() Then
                Me.Locale = table.Locale
            End If

            If table.Namespace <> table.DataSet.Namespace Then
                Me.Namespace = table.Namespace
            End If

            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
            Me.DisplayExpression = table.DisplayExpression
        End Sub

        ''' <summary>
        ''' Counts every row in Rows, including rows marked Deleted that are not yet accepted.
        ''' </summary>
        <System.ComponentModel.Browsable(False)> _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        ''' <summary>
        ''' Index 0 is the first row in Rows order; an index past Count - 1 throws.
        ''' </summary>
        Public Default ReadOnly Property Item(ByVal index As Integer) As LogRow
            Get
                Return CType(Me.Rows(index), LogRow)
            End Get
        End Property

        Friend ReadOnly Property LogIDColumn() As DataColumn
            Get
                Return Me.m_LogIDColumn
            End Get
        End Property

        Friend ReadOnly Property DateStampColumn() As DataColumn
            Get
                Return Me.m_DateStampColumn
            End Get
        End Property

        Friend ReadOnly Property DescriptionColumn() As DataColumn
            Get
                Return Me.m_DescriptionColumn
            End Get
        End Property

        Friend ReadOnly Property DocumentIDColumn() As DataColumn
            Get
                Return Me.m_DocumentIDColumn
            End Get
        End Property

        Friend ReadOnly Property LogTypeIDColumn() As DataColumn
            Get
                Return Me.m_LogTypeIDColumn
            End Get
        End Property

        Friend ReadOnly Property NameColumn() As DataColumn
            Get
                Return Me.m_NameColumn
            End Get
        End Property

        Friend ReadOnly Property UserIDColumn() As DataColumn
            Get
                Return Me.m_UserIDColumn
            End Get
        End Property

        ''' <summary>
        ''' Rows.Add throws if the row already belongs to a table or its LogID duplicates an
        ''' existing one; a row from NewLogRow still carries the default LogID 0 unless it is set.
        ''' </summary>
        Public Sub AddLogRow(ByVal row As LogRow)
            Me.Rows.Add(row)
        End Sub

        ''' <summary>
        ''' Single-column lookup by LogID through the primary key; returns Nothing when no row
        ''' matches.
        ''' </summary>
        Public Function FindByPrimaryKey(ByVal LogID As Integer) As LogRow
            Return CType(Me.Rows.Find(New Object() {LogID}), LogRow)
        End Function

        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator()
        End Function

        ''' <summary>
        ''' Rows are not copied; InitVars after the base Clone keeps the copy's column properties on
        ''' the copy's own columns.
        ''' </summary>
        Public Overrides Function Clone() As DataTable
            Dim cln As LogTable = CType(MyBase.Clone(), LogTable)
            cln.InitVars()
            Return cln
        End Function

        ''' <summary>
        ''' Gives the base Clone a LogTable to fill.
        ''' </summary>
        Protected Overrides Function CreateInstance() As DataTable
            Return New LogTable()
        End Function

        ''' <summary>
        ''' Name-based rebinding; a name missing from Columns leaves that field Nothing.
        ''' </summary>
        Friend Sub InitVars()
            Me.m_LogIDColumn = MyBase.Columns("LogID")
            Me.m_DateStampColumn = MyBase.Columns("DateStamp")
            Me.m_DescriptionColumn = MyBase.Columns("Description")
            Me.m_DocumentIDColumn = MyBase.Columns("DocumentID")
            Me.m_LogTypeIDColumn = MyBase.Columns("LogTypeID")
            Me.m_NameColumn = MyBase.Columns("Name")
            Me.m_UserIDColumn = MyBase.Columns("UserID")
        End Sub

        ''' <summary>
        ''' Adds LogID, DateStamp, Description, DocumentID, LogTypeID, Name and UserID in that
        ''' order, the order AddLogRow's ItemArray depends on.
        ''' </summary>
        Private Sub InitClass()
            Me.m_LogIDColumn = New DataColumn("LogID", GetType(System.Int32), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.m_LogIDColumn)
            Me.m_LogIDColumn.AllowDBNull = True
            Me.m_LogIDColumn.Caption = "Log"
            Me.m_LogIDColumn.DefaultValue = 0
            ' The key forces LogID unique and non-null; because its default is 0, two rows added
            ' without explicit LogIDs fail on the second Add with a constraint error.
            Me.PrimaryKey = New DataColumn() {Me.m_LogIDColumn}

            Me.m_DateStampColumn = New DataColumn("DateStamp", GetType(System.DateTime), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.m_DateStampColumn)
            Me.m_DateStampColumn.AllowDBNull = True
            Me.m_DateStampColumn.Caption = "Date Stamp"
            ' NewLogRow reads DateTime.Now again, so each row gets its own timestamp unless a value
            ' is set.
            Me.m_DateStampColumn.DefaultValue = DateTime.Now

            Me.m_DescriptionColumn = New DataColumn("Description", GetType(System.String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.m_DescriptionColumn)
            Me.m_DescriptionColumn.AllowDBNull = True
            Me.m_DescriptionColumn.Caption = "Description"
            Me.m_DescriptionColumn.DefaultValue = String.Empty

            Me.m_DocumentIDColumn = New DataColumn("DocumentID", GetType(System.Int32), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.m_DocumentIDColumn)
            Me.m_DocumentIDColumn.AllowDBNull = True
            Me.m_DocumentIDColumn.Caption = "Document"
            ' Nothing in this class checks DocumentID or LogTypeID against another table; they are
            ' plain integers defaulting to 0.
            Me.m_DocumentIDColumn.DefaultValue = 0

            Me.m_LogTypeIDColumn = New DataColumn("LogTypeID", GetType(System.Int32), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.m_LogTypeIDColumn)
            Me.m_LogTypeIDColumn.AllowDBNull = True
            Me.m_LogTypeIDColumn.Caption = "Log Type"
            Me.m_LogTypeIDColumn.DefaultValue = 0

            Me.m_NameColumn = New DataColumn("Name", GetType(System.String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.m_NameColumn)
            Me.m_NameColumn.AllowDBNull = True
            Me.m_NameColumn.Caption = "Name"
            Me.m_NameColumn.DefaultValue = String.Empty

            Me.m_UserIDColumn = New DataColumn("UserID", GetType(System.Int32), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.m_UserIDColumn)
            Me.m_UserIDColumn.AllowDBNull = True
            Me.m_UserIDColumn.Caption = "User"
            Me.m_UserIDColumn.DefaultValue = 0
        End Sub

        ''' <summary>
        ''' Resets the DateStamp default just before NewRow, which copies defaults into the new,
        ''' still detached row.
        ''' </summary>
        Public Function NewLogRow() As LogRow
            Me.m_DateStampColumn.DefaultValue = DateTime.Now
            Return CType(Me.NewRow(), LogRow)
        End Function

        ''' <summary>
        ''' Row creation runs through this override, so rows made by NewRow are LogRow objects and
        ''' the casts in Item and FindByPrimaryKey hold.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New LogRow(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            Return GetType(LogRow)
        End Function

        ''' <summary>
        ''' Pass-through overrides; change and delete events reach handlers unchanged.
        ''' </summary>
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

        ''' <summary>
        ''' Removal is immediate, not a Deleted mark, so no pending delete remains for later change
        ''' tracking.
        ''' </summary>
        Public Sub RemoveLogRow(ByVal row As LogRow)
            Me.Rows.Remove(row)
        End Sub

        ''' <summary>
        ''' Unlike NewLogRow, this uses NewRow directly and keeps the older DateStamp default, which
        ''' the DateStamp argument overwrites.
        ''' </summary>
        Public Function AddLogRow(ByVal LogID As Integer, ByVal DateStamp As Date, ByVal Description As String, ByVal DocumentID As Integer, ByVal LogTypeID As Integer, ByVal Name As String, ByVal UserID As Integer) As LogRow
            Dim rowLogRow As LogRow = CType(Me.NewRow, LogRow)
            ' Positional: passing LogTypeID 3 puts 3 in the fifth column, LogTypeID, because this
            ' array follows the InitClass order.
            rowLogRow.ItemArray = New Object() {LogID, DateStamp, Description, DocumentID, LogTypeID, Name, UserID}
            Me.Rows.Add(rowLogRow)
            Return rowLogRow
        End Function
    End Class

#End Region

#Region " LogTypeTable "

    ''' <summary>
    ''' Two-column lookup table pairing an integer LogTypeID key with a Name; construction, cloning
    ''' and row handling follow the tables above.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Public Class LogTypeTable
        Inherits DataTable
        Implements System.Collections.IEnumerable

        ''' <summary>
        ''' Set by InitClass or InitVars; Nothing until one of them runs.
        ''' </summary>
        Private m_LogTypeIDColumn As DataColumn
        Private m_NameColumn As DataColumn

        Friend Sub New()
            MyBase.New("LogTypeTable")
            Me.InitClass()
        End Sub

        ''' <summary>
        ''' Copies table settings from a source that must have a DataSet; no columns are created
        ''' here.
        ''' </summary>
        Friend Sub New(ByVal table As DataTable)
            MyBase.New(table.TableName)

            If table.CaseSensitive <> table.DataSet.CaseSensitive Then
                Me.CaseSensitive = table.CaseSensitive
            End If

            If table.Locale.ToString() <> table.DataSet.Locale.ToString() Then
                Me.Locale = table.Locale
            End If

            If table.Namespace <> table.DataSet.Namespace Then
                Me.Namespace = table.Namespace
            End If

            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
            Me.DisplayExpression = table.DisplayExpression
        End Sub

        <System.ComponentModel.Browsable(False)> _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        Public Default ReadOnly Property Item(ByVal index As Integer) As LogTypeRow
            Get
                Return CType(Me.Rows(index), LogTypeRow)
            End Get
        End Property

        Friend ReadOnly Property LogTypeIDColumn() As DataColumn
            Get
                Return Me.m_LogTypeIDColumn
            End Get
        End Property

        Friend ReadOnly Property NameColumn() As DataColumn
            Get
                Return Me.m_NameColumn
            End Get
        End Property

        ''' <summary>
        ''' Throws on a LogTypeID already present or on a row owned by another table.
        ''' </summary>
        Public Sub AddLogTypeRow(ByVal row As LogTypeRow)
            Me.Rows.Add(row)
        End Sub

        ''' <summary>
        ''' Returns Nothing for a LogTypeID not in the table.
        ''' </summary>
        Public Function FindByPrimaryKey(ByVal LogTypeID As Integer) As LogTypeRow
            Return CType(Me.Rows.Find(New Object() {LogTypeID}), LogTypeRow)
        End Function

        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator()
        End Function

        ''' <summary>
        ''' InitVars rebinds the two fields to the copy's columns.
        ''' </summary>
        Public Overrides Function Clone() As DataTable
            Dim cln As LogTypeTable = CType(MyBase.Clone(), LogTypeTable)
            cln.InitVars()
            Return cln
        End Function

        Protected Overrides Function CreateInstance() As DataTable
            Return New LogTypeTable()
        End Function

        Friend Sub InitVars()
            Me.m_LogTypeIDColumn = MyBase.Columns("LogTypeID")
            Me.m_NameColumn = MyBase.Columns("Name")
        End Sub

        ''' <summary>
        ''' With only two columns, AddLogTypeRow's array has exactly two entries, in this order.
        ''' </summary>
        Private Sub InitClass()
            Me.m_LogTypeIDColumn = New DataColumn("LogTypeID", GetType(System.Int32), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.m_LogTypeIDColumn)
            Me.m_LogTypeIDColumn.AllowDBNull = True
            Me.m_LogTypeIDColumn.Caption = "Log Type"
            Me.m_LogTypeIDColumn.DefaultValue = 0
            ' The key makes LogTypeID unique and non-null; with its default of 0, only one row can
            ' rely on the default.
            Me.PrimaryKey = New DataColumn() {Me.m_LogTypeIDColumn}

            Me.m_NameColumn = New DataColumn("Name", GetType(System.String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.m_NameColumn)
            Me.m_NameColumn.AllowDBNull = True
            Me.m_NameColumn.Caption = "Name"
            Me.m_NameColumn.DefaultValue = String.Empty
        End Sub

        ''' <summary>
        ''' There is no timestamp column, so no default is refreshed before NewRow.
        ''' </summary>
        Public Function NewLogTypeRow() As LogTypeRow
            Return CType(Me.NewRow(), LogTypeRow)
        End Function

        ''' <summary>
        ''' Makes NewRow produce LogTypeRow objects, which the casts in this class depend on.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New LogTypeRow(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            Return GetType(LogTypeRow)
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

        ''' <summary>
        ''' Removes the row outright rather than marking it Deleted.
        ''' </summary>
        Public Sub RemoveLogTypeRow(ByVal row As LogTypeRow)
            Me.Rows.Remove(row)
        End Sub

        Public Function AddLogTypeRow(ByVal LogTypeID As Integer, ByVal Name As String) As LogTypeRow
            Dim rowLogTypeRow As LogTypeRow = CType(Me.NewRow, LogTypeRow)
            ' AddLogTypeRow(4, "X") stores 4 in LogTypeID and "X" in Name; a repeated 4 makes Add
            ' throw.
            rowLogTypeRow.ItemArray = New Object() {LogTypeID, Name}
            Me.Rows.Add(rowLogTypeRow)
            Return rowLogTypeRow
        End Function
    End Class

#End Region

#Region " MobilityTypeTable "

    ''' <summary>
    ''' Two-column lookup table keyed by MobilityTypeID with a Name; same structure and rules as
    ''' LogTypeTable.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Public Class MobilityTypeTable
        Inherits DataTable
        Implements System.Collections.IEnumerable

        ''' <summary>
        ''' Bound by InitClass or InitVars; Nothing before either.
        ''' </summary>
        Private m_MobilityTypeIDColumn As DataColumn
        Private m_NameColumn As DataColumn

        Friend Sub New()
            MyBase.New("MobilityTypeTable")
            Me.InitClass()
        End Sub

        ''' <summary>
        ''' Source table must belong to a DataSet; only differing settings are copied and no columns
        ''' are added.
        ''' </summary>
        Friend Sub New(ByVal table As DataTable)
            MyBase.New(table.TableName)

            If table.CaseSensitive <> table.DataSet.CaseSensitive Then
                Me.CaseSensitive = table.CaseSensitive
            End If

            If table.Locale.ToString() <> table.DataSet.Locale.ToString() Then
                Me.Locale = table.Locale
            End If

            If table.Namespace <> table.DataSet.Namespace Then
                Me.Namespace = table.Namespace
            End If

            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
            Me.DisplayExpression = table.DisplayExpression
        End Sub

        <System.ComponentModel.Browsable(False)> _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        ''' <summary>
        ''' Cast holds for rows built by NewRowFromBuilder; an out-of-range index throws.
        ''' </summary>
        Public Default ReadOnly Property Item(ByVal index As Integer) As MobilityTypeRow
            Get
                Return CType(Me.Rows(index), MobilityTypeRow)
            End Get
        End Property

        Friend ReadOnly Property MobilityTypeIDColumn() As DataColumn
            Get
                Return Me.m_MobilityTypeIDColumn
            End Get
        End Property

        Friend ReadOnly Property NameColumn() As DataColumn
            Get
                Return Me.m_NameColumn
            End Get
        End Property

        ''' <summary>
        ''' Throws for a duplicate MobilityTypeID or a row owned by another table.
        ''' </summary>
        Public Sub AddMobilityTypeRow(ByVal row As MobilityTypeRow)
            Me.Rows.Add(row)
        End Sub

        ''' <summary>
        ''' Returns Nothing when no row has the given MobilityTypeID.
        ''' </summary>
        Public Function FindByPrimaryKey(ByVal MobilityTypeID As Integer) As MobilityTypeRow
            Return CType(Me.Rows.Find(New Object() {MobilityTypeID}), MobilityTypeRow)
        End Function

        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator()
        End Function

        ''' <summary>
        ''' The clone starts empty and InitVars points its fields at its own columns.
        ''' </summary>
        Public Overrides Function Clone() As DataTable
            Dim cln As MobilityTypeTable = CType(MyBase.Clone(), MobilityTypeTable)
            cln.InitVars()
            Return cln
        End Function

        Protected Overrides Function CreateInstance() As DataTable
            Return New MobilityTypeTable()
        End Function

        ''' <summary>
        ''' Lookup by name; the names must match InitClass or the fields stay Nothing.
        ''' </summary>
        Friend Sub InitVars()
            Me.m_MobilityTypeIDColumn = MyBase.Columns("MobilityTypeID")
            Me.m_NameColumn = MyBase.Columns("Name")
        End Sub

        Private Sub InitClass()
            Me.m_MobilityTypeIDColumn = New DataColumn("MobilityTypeID", GetType(System.Int32), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.m_MobilityTypeIDColumn)
            Me.m_MobilityTypeIDColumn.AllowDBNull = True
            Me.m_MobilityTypeIDColumn.Caption = "Mobility Type"
            Me.m_MobilityTypeIDColumn.DefaultValue = 0
            ' Key column is made unique and non-null; the default 0 can be used by only one row.
            Me.PrimaryKey = New DataColumn() {Me.m_MobilityTypeIDColumn}

            Me.m_NameColumn = New DataColumn("Name", GetType(System.String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.m_NameColumn)
            Me.m_NameColumn.AllowDBNull = True
            Me.m_NameColumn.Caption = "Name"
            Me.m_NameColumn.DefaultValue = String.Empty
        End Sub

        ''' <summary>
        ''' Returns a detached row with MobilityTypeID 0 and an empty Name until set.
        ''' </summary>
        Public Function NewMobilityTypeRow() As MobilityTypeRow
            Return CType(Me.NewRow(), MobilityTypeRow)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New MobilityTypeRow(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            Return GetType(MobilityTypeRow)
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

        ''' <summary>
        ''' Immediate removal, not a Deleted mark.
        ''' </summary>
        Public Sub RemoveMobilityTypeRow(ByVal row As MobilityTypeRow)
            Me.Rows.Remove(row)
        End Sub

        Public Function AddMobilityTypeRow(ByVal MobilityTypeID As Integer, ByVal Name As String) As MobilityTypeRow
            Dim rowMobilityTypeRow As MobilityTypeRow = CType(Me.NewRow, MobilityTypeRow)
            ' Two values by position: MobilityTypeID first, then Name.
            rowMobilityTypeRow.ItemArray = New Object() {MobilityTypeID, Name}
            Me.Rows.Add(rowMobilityTypeRow)
            Return rowMobilityTypeRow
        End Function
    End Class

#End Region

#Region " PermissionTable "

    ''' <summary>
    ''' Typed table of named permission sets keyed by PermissionID, each with five Boolean flags for
    ''' create, delete, reports, retrieve and update.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Public Class PermissionTable
        Inherits DataTable
        Implements System.Collections.IEnumerable

        ''' <summary>
        ''' Seven cached column references, bound by InitClass or InitVars.
        ''' </summary>
        Private m_PermissionIDColumn As DataColumn
        Private m_AllowCreateColumn As DataColumn
        Private m_AllowDeleteColumn As DataColumn
        Private m_AllowReportsColumn As DataColumn
        Private m_AllowRetrieveColumn As DataColumn
        Private m_AllowUpdateColumn As DataColumn
        Private m_NameColumn As DataColumn

        Friend Sub New()
            MyBase.New("PermissionTable")
            Me.InitClass()
        End Sub

        ''' <summary>
        ''' Copies only settings that differ from the source's DataSet; columns and InitVars are
        ''' left to the caller.
        ''' </summary>
        Friend Sub New(ByVal table As DataTable)
            MyBase.New(table.TableName)

            If table.CaseSensitive <> table.DataSet.CaseSensitive Then
                Me.CaseSensitive = table.CaseSensitive
            End If

            If table.Locale.ToString() <> table.DataSet.Locale.ToString() Then
                Me.Locale = table.Locale
            End If

            If table.Namespace <> table.DataSet.Namespace Then
                Me.Namespace = table.Namespace
            End If

            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
            Me.DisplayExpression = table.DisplayExpression
        End Sub

        <System.ComponentModel.Browsable(False)> _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        Public Default ReadOnly Property Item(ByVal index As Integer) As PermissionRow
            Get
                Return CType(Me.Rows(index), PermissionRow)
            End Get
        End Property

        Friend ReadOnly Property PermissionIDColumn() As DataColumn
            Get
                Return Me.m_PermissionIDColumn
            End Get
        End Property

        Friend ReadOnly Property AllowCreateColumn() As DataColumn
            Get
                Return Me.m_AllowCreateColumn
            End Get
        End Property

        Friend ReadOnly Property AllowDeleteColumn() As DataColumn
            Get
                Return Me.m_AllowDeleteColumn
            End Get
        End Property

        Friend ReadOnly Property AllowReportsColumn() As DataColumn
            Get
                Return Me.m_AllowReportsColumn
            End Get
        End Property

        Friend ReadOnly Property AllowRetrieveColumn() As DataColumn
            Get
                Return Me.m_AllowRetrieveColumn
            End Get
        End Property

        Friend ReadOnly Property AllowUpdateColumn() As DataColumn
            Get
                Return Me.m_AllowUpdateColumn
            End Get
        End Property

        Friend ReadOnly Property NameColumn() As DataColumn
            Get
                Return Me.m_NameColumn
            End Get
        End Property

        ''' <summary>
        ''' Throws for a duplicate PermissionID or a row owned by another table.
        ''' </summary>
        Public Sub AddPermissionRow(ByVal row As PermissionRow)
            Me.Rows.Add(row)
        End Sub

        ''' <summary>
        ''' Returns Nothing when no row has the given PermissionID.
        ''' </summary>
        Public Function FindByPrimaryKey(ByVal PermissionID As Integer) As PermissionRow
            Return CType(Me.Rows.Find(New Object() {PermissionID}), PermissionRow)
        End Function

        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator()
        End Function

        ''' <summary>
        ''' The clone has the schema but no rows; InitVars rebinds its fields.
        ''' </summary>
        Public Overrides Function Clone() As DataTable
            Dim cln As PermissionTable = CType(MyBase.Clone(), PermissionTable)
            cln.InitVars()
            Return cln
        End Function

        Protected Overrides Function CreateInstance() As DataTable
            Return New PermissionTable()
        End Function

        ''' <summary>
        ''' All seven names must match InitClass, or the unmatched fields stay Nothing.
        ''' </summary>
        Friend Sub InitVars()
            Me.m_PermissionIDColumn = MyBase.Columns("PermissionID")
            Me.m_AllowCreateColumn = MyBase.Columns("AllowCreate")
            Me.m_AllowDeleteColumn = MyBase.Columns("AllowDelete")
            Me.m_AllowReportsColumn = MyBase.Columns("AllowReports")
            Me.m_AllowRetrieveColumn = MyBase.Columns("AllowRetrieve")
            Me.m_AllowUpdateColumn = MyBase.Columns("AllowUpdate")
            Me.m_NameColumn = MyBase.Columns("Name")
        End Sub

        ''' <summary>
        ''' Adds PermissionID, AllowCreate, AllowDelete, AllowReports, AllowRetrieve, AllowUpdate
        ''' and Name in that order, which AddPermissionRow's array follows.
        ''' </summary>
        Private Sub InitClass()
            Me.m_PermissionIDColumn = New DataColumn("PermissionID", GetType(System.Int32), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.m_PermissionIDColumn)
            Me.m_PermissionIDColumn.AllowDBNull = True
            Me.m_PermissionIDColumn.Caption = "Permission"
            Me.m_PermissionIDColumn.DefaultValue = 0
            ' The key forces PermissionID unique and non-null; two rows left at the default 0
            ' collide on the second Add.
            Me.PrimaryKey = New DataColumn() {Me.m_PermissionIDColumn}

            Me.m_AllowCreateColumn = New DataColumn("AllowCreate", GetType(System.Boolean), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.m_AllowCreateColumn)
            Me.m_AllowCreateColumn.AllowDBNull = True
            Me.m_AllowCreateColumn.Caption = "Allow Create"
            ' Each flag default is the string "False", which the Boolean column converts, so all
            ' five flags start False on a new row.
            Me.m_AllowCreateColumn.DefaultValue = False.ToString

            Me.m_AllowDeleteColumn = New DataColumn("AllowDelete", GetType(System.Boolean), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.m_AllowDeleteColumn)
            Me.m_AllowDeleteColumn.AllowDBNull = True
            Me.m_AllowDeleteColumn.Caption = "Allow Delete"
            Me.m_AllowDeleteColumn.DefaultValue = False.ToString

            Me.m_AllowReportsColumn = New DataColumn("AllowReports", GetType(System.Boolean), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.m_AllowReportsColumn)
            Me.m_AllowReportsColumn.AllowDBNull = True
            Me.m_AllowReportsColumn.Caption = "Allow Reports"
            Me.m_AllowReportsColumn.DefaultValue = False.ToString

            Me.m_AllowRetrieveColumn = New DataColumn("AllowRetrieve", GetType(System.Boolean), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.m_AllowRetrieveColumn)
            Me.m_AllowRetrieveColumn.AllowDBNull = True
            Me.m_AllowRetrieveColumn.Caption = "Allow Retrieve"
            Me.m_AllowRetrieveColumn.DefaultValue = False.ToString

            Me.m_AllowUpdateColumn = New DataColumn("AllowUpdate", GetType(System.Boolean), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.m_AllowUpdateColumn)
            Me.m_AllowUpdateColumn.AllowDBNull = True
            Me.m_AllowUpdateColumn.Caption = "Allow Update"
            Me.m_AllowUpdateColumn.DefaultValue = False.ToString

            Me.m_NameColumn = New DataColumn("Name", GetType(System.String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.m_NameColumn)
            Me.m_NameColumn.AllowDBNull = True
            Me.m_NameColumn.Caption = "Name"
            Me.m_NameColumn.DefaultValue = String.Empty
        End Sub

        ''' <summary>
        ''' Returns a detached row with every flag False and PermissionID 0 until set.
        ''' </summary>
        Public Function NewPermissionRow() As PermissionRow
            Return CType(Me.NewRow(), PermissionRow)
        End Function

        ''' <summary>
        ''' Makes NewRow produce PermissionRow objects.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New PermissionRow(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            Return GetType(PermissionRow)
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

        ''' <summary>
        ''' Removes the row at once rather than marking it Deleted.
        ''' </summary>
        Public Sub RemovePermissionRow(ByVal row As PermissionRow)
            Me.Rows.Remove(row)
        End Sub

        Public Function AddPermissionRow(ByVal PermissionID As Integer, ByVal AllowCreate As Boolean, ByVal AllowDelete As Boolean, ByVal AllowReports As Boolean, ByVal AllowRetrieve As Boolean, ByVal AllowUpdate As Boolean, ByVal Name As String) As PermissionRow
            Dim rowPermissionRow As PermissionRow = CType(Me.NewRow, PermissionRow)
            ' Positional: flags go in the order create, delete, reports, retrieve, update, so
            ' AddPermissionRow(1, True, False, False, True, False, "X") sets only AllowCreate and
            ' AllowRetrieve.
            rowPermissionRow.ItemArray = New Object() {PermissionID, AllowCreate, AllowDelete, AllowReports, AllowRetrieve, AllowUpdate, Name}
            Me.Rows.Add(rowPermissionRow)
            Return rowPermissionRow
        End Function
    End Class

#End Region

End Namespace
