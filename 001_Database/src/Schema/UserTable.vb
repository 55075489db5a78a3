' Defines a typed DataTable of user records keyed by UserID, with columns for a date stamp,
' disabled flag, name, permission ID and role ID. InitClass, run by the parameterless constructor,
' creates the columns and stores them in fields. Clone uses InitVars to rebind those fields by
' name, while the copy constructor adds no columns and leaves them Nothing. The NewRowFromBuilder
' override makes each row this table creates a UserRow, which the indexer, NewUserRow and the
' AddUserRow overloads cast to.
Imports System.Xml.XPath
Imports System.Xml.Serialization
Imports System.ComponentModel
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Data.SqlTypes

Namespace Schema

    <DebuggerStepThrough()> _
    Public Class UserTable
        Inherits DataTable
        Implements IEnumerable

        ''' <summary>
        ''' Cached references to the columns. Each must be this table's own column object, so
        ''' InitVars resets them after Clone.
        ''' </summary>
        Private m_UserIDColumn As DataColumn
        Private m_DateStampColumn As DataColumn
        Private m_IsDisabledColumn As DataColumn
        Private m_NameColumn As DataColumn
        Private m_PermissionIDColumn As DataColumn
        Private m_RoleIDColumn As DataColumn

        Friend Sub New()
            MyBase.New("UserTable")
            InitClass()
        End Sub 'New

        ''' <summary>
        ''' Always takes over the source's Prefix, MinimumCapacity and DisplayExpression. It copies
        ''' CaseSensitive, Locale and Namespace only where the source overrides its DataSet.
        ''' table.DataSet is read without a check, so the source must sit in a DataSet.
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
                ' Includes rows that are marked Deleted but not yet accepted.
                Return MyBase.Rows.Count
            End Get
        End Property 'Count

        Default Public ReadOnly Property Item(ByVal index As Integer) As UserRow
            Get
                ' Throws for an index outside 0 to Count - 1.
                Return CType(MyBase.Rows(index), UserRow)
            End Get
        End Property 'Item

        Friend ReadOnly Property UserIDColumn() As DataColumn
            Get
                Return m_UserIDColumn
            End Get
        End Property 'UserIDColumn

        Friend ReadOnly Property DateStampColumn() As DataColumn
            Get
                Return m_DateStampColumn
            End Get
        End Property 'DateStampColumn

        Friend ReadOnly Property IsDisabledColumn() As DataColumn
            Get
                Return m_IsDisabledColumn
            End Get
        End Property 'IsDisabledColumn

        Friend ReadOnly Property NameColumn() As DataColumn
            Get
                Return m_NameColumn
            End Get
        End Property 'NameColumn

        Friend ReadOnly Property PermissionIDColumn() As DataColumn
            Get
                Return m_PermissionIDColumn
            End Get
        End Property 'PermissionIDColumn

        Friend ReadOnly Property RoleIDColumn() As DataColumn
            Get
                Return m_RoleIDColumn
            End Get
        End Property 'RoleIDColumn

        Public Overloads Sub AddUserRow(ByVal row As UserRow)
            ' The row must have come from this table's NewUserRow or NewRow and carry a UserID not
            ' already present, or Rows.Add throws.
            MyBase.Rows.Add(row)
        End Sub 'AddUserRow

        ''' <summary>
        ''' Rows.Find needs a primary key set on the table, and throws without one. It returns
        ''' Nothing when no row has this UserID.
        ''' </summary>
        Public Function FindByPrimaryKey(ByVal UserID As Integer) As UserRow
            Return CType(MyBase.Rows.Find(New Object() {UserID}), UserRow)
        End Function 'FindByPrimaryKey

        Public Overloads Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return MyBase.Rows.GetEnumerator()
        End Function 'GetEnumerator

        Public Overrides Function Clone() As DataTable
            ' InitVars is needed after the base Clone so the fields refer to the columns the clone
            ' actually holds, found by name.
            Dim cln As UserTable = CType(MyBase.Clone(), UserTable)
            cln.InitVars()
            Return cln
        End Function 'Clone

        Protected Overrides Function CreateInstance() As DataTable
            Return New UserTable()
        End Function 'CreateInstance

        Friend Sub InitVars()
            ' Each lookup by name returns Nothing when the column is absent, leaving that field
            ' Nothing rather than throwing.
            m_UserIDColumn = MyBase.Columns("UserID")
            m_DateStampColumn = MyBase.Columns("DateStamp")
            m_IsDisabledColumn = MyBase.Columns("IsDisabled")
            m_NameColumn = MyBase.Columns("Name")
            m_PermissionIDColumn = MyBase.Columns("PermissionID")
            m_RoleIDColumn = MyBase.Columns("RoleID")
        End Sub 'InitVars

        Private Sub InitClass()
            m_UserIDColumn = New DataColumn("UserID", GetType(Integer), Nothing, MappingType.Element)
            MyBase.Columns.Add(m_UserIDColumn)
            Me.m_UserIDColumn.AllowDBNull = True
            Me.m_UserIDColumn.Caption = "User"
            ' Defaults fill rows made by NewUserRow. The value-list AddUserRow sets
            ' every column, so they never show there.
            Me.m_UserIDColumn.DefaultValue = 0
            ' The primary key makes UserID unique and forces its AllowDBNull to False, overriding
            ' the True set above. Two rows with the same UserID can't both be in the table.
            Me.PrimaryKey = New DataColumn() {Me.m_UserIDColumn}
            m_DateStampColumn = New DataColumn("DateStamp", GetType(DateTime), Nothing, MappingType.Element)
            MyBase.Columns.Add(m_DateStampColumn)
            Me.m_DateStampColumn.AllowDBNull = True
            Me.m_DateStampColumn.Caption = "Date Stamp"
            ' Fixed at the moment InitClass runs. NewUserRow overwrites it so that rows don't all
            ' share this time.
            Me.m_DateStampColumn.DefaultValue = DateTime.Now
            m_IsDisabledColumn = New DataColumn("IsDisabled", GetType(Boolean), Nothing, MappingType.Element)
            MyBase.Columns.Add(m_IsDisabledColumn)
            Me.m_IsDisabledColumn.AllowDBNull = True
            Me.m_IsDisabledColumn.Caption = "Is Disabled"
            Me.m_IsDisabledColumn.DefaultValue = Boolean.FalseString
            m_NameColumn = New DataColumn("Name", GetType(String), Nothing, MappingType.Element)
            MyBase.Columns.Add(m_NameColumn)
            Me.m_NameColumn.AllowDBNull = True
            Me.m_NameColumn.Caption = "Name"
            Me.m_NameColumn.DefaultValue = String.Empty
            m_PermissionIDColumn = New DataColumn("PermissionID", GetType(Integer), Nothing, MappingType.Element)
            MyBase.Columns.Add(m_PermissionIDColumn)
            Me.m_PermissionIDColumn.AllowDBNull = True
            Me.m_PermissionIDColumn.Caption = "Permission"
            Me.m_PermissionIDColumn.DefaultValue = 0
            m_RoleIDColumn = New DataColumn("RoleID", GetType(Integer), Nothing, MappingType.Element)
            MyBase.Columns.Add(m_RoleIDColumn)
            Me.m_RoleIDColumn.AllowDBNull = True
            Me.m_RoleIDColumn.Caption = "Role"
            Me.m_RoleIDColumn.DefaultValue = 0
        End Sub 'InitClass

        Public Function NewUserRow() As UserRow
            ' A column default is one stored value, so setting it just before NewRow stamps the
            ' new row with the time of this call.
            Me.m_DateStampColumn.DefaultValue = DateTime.Now
            ' The returned row is detached and must be added with AddUserRow or Rows.Add.
            Return CType(Me.NewRow(), UserRow)
        End Function 'NewUserRow

        ''' <summary>
        ''' Makes NewRow build an UserRow, which the casts in NewUserRow and
        ''' AddUserRow rely on.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New UserRow(builder)
        End Function 'NewRowFromBuilder

        Protected Overrides Function GetRowType() As Type
            Return GetType(UserRow)
        End Function 'GetRowType

        ''' <summary>
        ''' Pass-throughs to the base, which raises the matching RowChanged, RowChanging, RowDeleted
        ''' or RowDeleting event.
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

        Public Sub RemoveUserRow(ByVal row As UserRow)
            ' Detaches the row outright instead of leaving it in the Deleted state, so it is gone
            ' from Rows and from any pending changes.
            MyBase.Rows.Remove(row)
        End Sub 'RemoveUserRow

        Public Overloads Function AddUserRow(ByVal UserID As Integer, ByVal DateStamp As Date, ByVal IsDisabled As Boolean, ByVal Name As String, ByVal PermissionID As Integer, ByVal RoleID As Integer) As UserRow
            ' Example: AddUserRow(7, stamp, False, "ops", 3, 2) yields a row with UserID 7,
            ' PermissionID 3 and RoleID 2. Because ItemArray is set before Rows.Add, the
            ' unique-key check on UserID happens only at the add.
            Dim UserRowRow As UserRow = CType(Me.NewRow(), UserRow)
            ' Values go in the column order of InitClass: UserID first, then the rest in alphabetical order.
            UserRowRow.ItemArray = New Object() {UserID, DateStamp, IsDisabled, Name, PermissionID, RoleID}
            MyBase.Rows.Add(UserRowRow)
            Return UserRowRow
        End Function 'AddUserRow

    End Class 'UserTable

End Namespace
