' Defines a typed DataTable for account records. InitClass builds twelve columns in a fixed order,
' makes AccountID the single-column primary key, and keeps a field for each column so callers
' reach columns without looking them up by name. NewRow goes through NewRowFromBuilder, so every
' row is an AccountRow, and the casts in Item, FindByPrimaryKey and the value-list AddAccountRow
' rely on that. A row from NewAccountRow stays detached until it is passed to AddAccountRow, while
' the value-list overload creates, fills and adds a row in one call. After Clone, InitVars rebinds
' the column fields by name.
Option Strict Off
Option Explicit On

Imports System.ComponentModel

Namespace Schema

''' <summary>
''' Represents a strongly typed in-memory cache of data.
''' </summary>

<DebuggerStepThrough()> _
Public Class AccountTable
    Inherits DataTable
    Implements System.Collections.IEnumerable

    ''' <summary>
    ''' Each field holds a column that InitClass created or InitVars found by name. On a table built
    ''' with the copy constructor, these fields stay Nothing until InitVars runs.
    ''' </summary>
    Private m_AccountIDColumn As DataColumn
    Private m_AccountTypeIDColumn As DataColumn
    Private m_ActiveColumn As DataColumn
    Private m_AlphaPartColumn As DataColumn
    Private m_DateStampColumn As DataColumn
    Private m_IntegerPartColumn As DataColumn
    Private m_IsValidColumn As DataColumn
    Private m_LastModifiedColumn As DataColumn
    Private m_ModifiedByUserIDColumn As DataColumn
    Private m_NameColumn As DataColumn
    Private m_NumberColumn As DataColumn
    Private m_OpeningBalanceColumn As DataColumn

    ''' <summary>
    ''' Builds the full schema. CreateInstance calls this constructor, so any copy the base class
    ''' makes through it starts with these columns.
    ''' </summary>
    Friend Sub New()
        MyBase.New("AccountTable")
        InitClass()
    End Sub

    ''' <summary>
    ''' Copies table-level settings but creates no columns and no primary key. The source must
    ''' belong to a DataSet, because every comparison reads table.DataSet. CaseSensitive, Locale and
    ''' Namespace are copied only where the source differs from its DataSet.
    ''' </summary>
    Friend Sub New(ByVal table As DataTable)
        MyBase.New(table.TableName)
        If table.CaseSensitive <> table.DataSet.CaseSensitive Then
            Me.CaseSensitive = table.CaseSensitive
        End If
        ' Locales are compared by their names, so two culture objects for the same culture count
        ' as equal and nothing is copied.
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

    ''' <summary>
    ''' Reads Rows.Count directly, so rows in the Deleted state are still counted. Browsable(False)
    ''' hides this property from property grids.
    ''' </summary>
    <Browsable(False)> _
    Public ReadOnly Property Count() As Integer
        Get
            Return Me.Rows.Count
        End Get
    End Property

    ''' <summary>
    ''' Gives positional access over Rows. An index outside 0 to Count - 1 throws from the
    ''' underlying collection. The cast holds because NewRowFromBuilder creates only AccountRow
    ''' instances.
    ''' </summary>
    Public Default ReadOnly Property Item(ByVal index As Integer) As AccountRow
        Get
            Return CType(Me.Rows(index), AccountRow)
        End Get
    End Property

    ''' <summary>
    ''' Returns the cached column object, which avoids the search by name that InitVars does once.
    ''' </summary>
    Friend ReadOnly Property AccountIDColumn() As DataColumn
        Get
            Return m_AccountIDColumn
        End Get
    End Property

    Friend ReadOnly Property AccountTypeIDColumn() As DataColumn
        Get
            Return m_AccountTypeIDColumn
        End Get
    End Property

    Friend ReadOnly Property ActiveColumn() As DataColumn
        Get
            Return m_ActiveColumn
        End Get
    End Property

    Friend ReadOnly Property AlphaPartColumn() As DataColumn
        Get
            Return m_AlphaPartColumn
        End Get
    End Property

    Friend ReadOnly Property DateStampColumn() As DataColumn
        Get
            Return m_DateStampColumn
        End Get
    End Property

    Friend ReadOnly Property IntegerPartColumn() As DataColumn
        Get
            Return m_IntegerPartColumn
        End Get
    End Property

    Friend ReadOnly Property IsValidColumn() As DataColumn
        Get
            Return m_IsValidColumn
        End Get
    End Property

    Friend ReadOnly Property LastModifiedColumn() As DataColumn
        Get
            Return m_LastModifiedColumn
        End Get
    End Property

    Friend ReadOnly Property ModifiedByUserIDColumn() As DataColumn
        Get
            Return m_ModifiedByUserIDColumn
        End Get
    End Property

    Friend ReadOnly Property NameColumn() As DataColumn
        Get
            Return m_NameColumn
        End Get
    End Property

    Friend ReadOnly Property NumberColumn() As DataColumn
        Get
            Return m_NumberColumn
        End Get
    End Property

    Friend ReadOnly Property OpeningBalanceColumn() As DataColumn
        Get
            Return m_OpeningBalanceColumn
        End Get
    End Property

    ''' <summary>
    ''' Adds a row obtained from NewAccountRow. It throws if the row already belongs to a table or
    ''' if its AccountID repeats one already present.
    ''' </summary>
    Public Sub AddAccountRow(ByVal row As AccountRow)
        Me.Rows.Add(row)
    End Sub

    ''' <summary>
    ''' Searches on the primary key set in InitClass and returns Nothing when no row matches. For
    ''' example, with rows keyed 1 and 2, FindByPrimaryKey(3) gives Nothing.
    ''' </summary>
    Public Function FindByPrimaryKey(ByVal AccountID As Integer) As AccountRow
        Return CType(Me.Rows.Find(New Object() {AccountID}), AccountRow)
    End Function

    ''' <summary>
    ''' Yields DataRow objects in Rows order, so For Each over the table gives rows that callers
    ''' cast to AccountRow.
    ''' </summary>
    Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
        Return Me.Rows.GetEnumerator
    End Function

    ''' <summary>
    ''' The base Clone builds the copy through CreateInstance. InitVars then binds the clone's
    ''' fields to the clone's own columns by name.
    ''' </summary>
    Public Overrides Function Clone() As DataTable
        Dim cln As AccountTable = CType(MyBase.Clone, AccountTable)
        cln.InitVars()
        Return cln
    End Function

    Protected Overrides Function CreateInstance() As DataTable
        Return New AccountTable
    End Function

    ''' <summary>
    ''' Rebinds each field by column name. A name that is not in Columns leaves its field Nothing,
    ''' so a column rename must be made here and in InitClass together.
    ''' </summary>
    Friend Sub InitVars()
        m_AccountIDColumn = MyBase.Columns("AccountID")
        m_AccountTypeIDColumn = MyBase.Columns("AccountTypeID")
        m_ActiveColumn = MyBase.Columns("Active")
        m_AlphaPartColumn = MyBase.Columns("AlphaPart")
        m_DateStampColumn = MyBase.Columns("DateStamp")
        m_IntegerPartColumn = MyBase.Columns("IntegerPart")
        m_IsValidColumn = MyBase.Columns("IsValid")
        m_LastModifiedColumn = MyBase.Columns("LastModified")
        m_ModifiedByUserIDColumn = MyBase.Columns("ModifiedByUserID")
        m_NameColumn = MyBase.Columns("Name")
        m_NumberColumn = MyBase.Columns("Number")
        m_OpeningBalanceColumn = MyBase.Columns("OpeningBalance")
    End Sub

    ''' <summary>
    ''' Columns are added in the same order as the parameters of the value-list AddAccountRow, which
    ''' assigns values by position through ItemArray. Reordering columns here alone would put values
    ''' into the wrong columns.
    ''' </summary>
    Private Sub InitClass()
        m_AccountIDColumn = New DataColumn("AccountID", GetType(System.Int32), Nothing, System.Data.MappingType.Element)
        MyBase.Columns.Add(m_AccountIDColumn)
        m_AccountIDColumn.AllowDBNull = True
        m_AccountIDColumn.Caption = "Account"
        m_AccountIDColumn.DefaultValue = 0
        ' The key adds a unique constraint on AccountID, so two rows that both keep the default 0
        ' cannot both be added.
        MyBase.PrimaryKey = New DataColumn() {m_AccountIDColumn}
        m_AccountTypeIDColumn = New DataColumn("AccountTypeID", GetType(System.Int32), Nothing, System.Data.MappingType.Element)
        MyBase.Columns.Add(m_AccountTypeIDColumn)
        m_AccountTypeIDColumn.AllowDBNull = True
        m_AccountTypeIDColumn.Caption = "Account Type"
        m_AccountTypeIDColumn.DefaultValue = 0
        m_ActiveColumn = New DataColumn("Active", GetType(System.Boolean), Nothing, System.Data.MappingType.Element)
        MyBase.Columns.Add(m_ActiveColumn)
        m_ActiveColumn.AllowDBNull = True
        m_ActiveColumn.Caption = "Active"
        ' FalseString is the text False, which the Boolean column converts into False for its
        ' default.
        m_ActiveColumn.DefaultValue = System.Boolean.FalseString
        m_AlphaPartColumn = New DataColumn("AlphaPart", GetType(System.String), Nothing, System.Data.MappingType.Element)
        MyBase.Columns.Add(m_AlphaPartColumn)
        m_AlphaPartColumn.AllowDBNull = True
        m_AlphaPartColumn.Caption = "Alpha Part"
        m_AlphaPartColumn.DefaultValue = ""
        m_DateStampColumn = New DataColumn("DateStamp", GetType(System.DateTime), Nothing, System.Data.MappingType.Element)
        MyBase.Columns.Add(m_DateStampColumn)
        m_DateStampColumn.AllowDBNull = True
        m_DateStampColumn.Caption = "Date Stamp"
        ' NewAccountRow reads Now again, so a row left on the default gets its own creation time.
        m_DateStampColumn.DefaultValue = System.DateTime.Now
        m_IntegerPartColumn = New DataColumn("IntegerPart", GetType(System.Double), Nothing, System.Data.MappingType.Element)
        MyBase.Columns.Add(m_IntegerPartColumn)
        m_IntegerPartColumn.AllowDBNull = True
        m_IntegerPartColumn.Caption = "Integer Part"
        m_IntegerPartColumn.DefaultValue = 0
        m_IsValidColumn = New DataColumn("IsValid", GetType(System.Boolean), Nothing, System.Data.MappingType.Element)
        MyBase.Columns.Add(m_IsValidColumn)
        m_IsValidColumn.AllowDBNull = True
        m_IsValidColumn.Caption = "Is Valid"
        m_IsValidColumn.DefaultValue = System.Boolean.FalseString
        m_LastModifiedColumn = New DataColumn("LastModified", GetType(System.DateTime), Nothing, System.Data.MappingType.Element)
        MyBase.Columns.Add(m_LastModifiedColumn)
        m_LastModifiedColumn.AllowDBNull = True
        m_LastModifiedColumn.Caption = "Last Modified"
        ' Unlike DateStamp, this default is read only once, here. Every row that does not set
        ' LastModified therefore gets the moment this table was constructed.
        m_LastModifiedColumn.DefaultValue = System.DateTime.Now
        m_ModifiedByUserIDColumn = New DataColumn("ModifiedByUserID", GetType(System.Int32), Nothing, System.Data.MappingType.Element)
        MyBase.Columns.Add(m_ModifiedByUserIDColumn)
        m_ModifiedByUserIDColumn.AllowDBNull = True
        m_ModifiedByUserIDColumn.Caption = "Modified By User"
        m_ModifiedByUserIDColumn.DefaultValue = 0
        m_NameColumn = New DataColumn("Name", GetType(System.String), Nothing, System.Data.MappingType.Element)
        MyBase.Columns.Add(m_NameColumn)
        m_NameColumn.AllowDBNull = True
        m_NameColumn.Caption = "Name"
        m_NameColumn.DefaultValue = ""
        m_NumberColumn = New DataColumn("Number", GetType(System.String), Nothing, System.Data.MappingType.Element)
        MyBase.Columns.Add(m_NumberColumn)
        m_NumberColumn.AllowDBNull = True
        m_NumberColumn.Caption = "Number"
        m_NumberColumn.DefaultValue = ""
        m_OpeningBalanceColumn = New DataColumn("OpeningBalance", GetType(System.Double), Nothing, System.Data.MappingType.Element)
        MyBase.Columns.Add(m_OpeningBalanceColumn)
        m_OpeningBalanceColumn.AllowDBNull = True
        m_OpeningBalanceColumn.Caption = "Opening Balance"
        m_OpeningBalanceColumn.DefaultValue = 0
    End Sub

    ''' <summary>
    ''' Refreshes the DateStamp default before NewRow copies the defaults into the row. The returned
    ''' row joins the table only when it is passed to AddAccountRow.
    ''' </summary>
    Public Function NewAccountRow() As AccountRow
        m_DateStampColumn.DefaultValue = System.DateTime.Now
        Return CType(Me.NewRow, AccountRow)
    End Function

    ''' <summary>
    ''' NewRow calls this, and returning AccountRow here is what makes every row of this table
    ''' typed.
    ''' </summary>
    Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
        Return New AccountRow(builder)
    End Function

    ''' <summary>
    ''' Tells the base class which row type this table holds.
    ''' </summary>
    Protected Overrides Function GetRowType() As System.Type
        Return GetType(AccountRow)
    End Function

    ''' <summary>
    ''' These four row-event overrides only call the base method, which raises the matching public
    ''' event. Removing a base call would stop that event from firing.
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
    ''' Removes the row from the collection outright rather than marking it Deleted, so no pending
    ''' deletion remains for it. A row that is not in this table throws.
    ''' </summary>
    Public Sub RemoveAccountRow(ByVal row As AccountRow)
        Me.Rows.Remove(row)
    End Sub

    ''' <summary>
    ''' NewRow fills in the defaults, and then ItemArray replaces all twelve values by position in
    ''' InitClass order, so none of the defaults survive. For example, AddAccountRow(5, 1, True,
    ''' ...) stores 5 in AccountID and 1 in AccountTypeID. A later call with AccountID 5 throws from
    ''' Rows.Add because of the key.
    ''' </summary>
    Public Function AddAccountRow(ByVal AccountID As Integer, ByVal AccountTypeID As Integer, ByVal Active As Boolean, ByVal AlphaPart As String, ByVal DateStamp As Date, ByVal IntegerPart As Double, ByVal IsValid As Boolean, ByVal LastModified As Date, ByVal ModifiedByUserID As Integer, ByVal Name As String, ByVal Number As String, ByVal OpeningBalance As Double) As AccountRow
        Dim rowAccountRow As AccountRow = CType(Me.NewRow, AccountRow)
        Dim columnValuesArray() As Object = New Object() {AccountID, AccountTypeID, Active, AlphaPart, DateStamp, IntegerPart, IsValid, LastModified, ModifiedByUserID, Name, Number, OpeningBalance}
        rowAccountRow.ItemArray = columnValuesArray
        Me.Rows.Add(rowAccountRow)
        Return rowAccountRow
    End Function
End Class
End Namespace
