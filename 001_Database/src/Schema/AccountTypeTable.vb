' Defines a typed DataTable for account types with two columns: AccountTypeID, the single-column
' primary key, and Name. NewRow goes through NewRowFromBuilder, so every row is an AccountTypeRow.
' NewAccountTypeRow returns a detached row that joins the table only through AddAccountTypeRow,
' while the value-list overload creates, fills and adds a row in one call. Clone calls InitVars so
' that the column fields refer to the copy's columns.
Option Strict Off
Option Explicit On

Imports System.ComponentModel

Namespace Schema

''' <summary>
''' Represents a strongly typed in-memory cache of data.
''' </summary>

<DebuggerStepThrough()> _
Public Class AccountTypeTable
    Inherits DataTable
    Implements System.Collections.IEnumerable

    Private m_AccountTypeIDColumn As DataColumn
    Private m_NameColumn As DataColumn

    Friend Sub New()
        MyBase.New("AccountTypeTable")
        InitClass()
    End Sub

    ''' <summary>
    ''' Copies table settings only where the source differs from its DataSet, and that DataSet must
    ''' exist. No columns or key are created, so the column fields stay Nothing until InitVars runs.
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

    ''' <summary>
    ''' Counts rows in the Deleted state as well, because it reads Rows.Count directly.
    ''' </summary>
    <Browsable(False)> _
    Public ReadOnly Property Count() As Integer
        Get
            Return Me.Rows.Count
        End Get
    End Property

    Public Default ReadOnly Property Item(ByVal index As Integer) As AccountTypeRow
        Get
            Return CType(Me.Rows(index), AccountTypeRow)
        End Get
    End Property

    Friend ReadOnly Property AccountTypeIDColumn() As DataColumn
        Get
            Return m_AccountTypeIDColumn
        End Get
    End Property

    Friend ReadOnly Property NameColumn() As DataColumn
        Get
            Return m_NameColumn
        End Get
    End Property

    Public Sub AddAccountTypeRow(ByVal row As AccountTypeRow)
        Me.Rows.Add(row)
    End Sub

    ''' <summary>
    ''' Returns Nothing when no row holds the given AccountTypeID.
    ''' </summary>
    Public Function FindByPrimaryKey(ByVal AccountTypeID As Integer) As AccountTypeRow
        Return CType(Me.Rows.Find(New Object() {AccountTypeID}), AccountTypeRow)
    End Function

    Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
        Return Me.Rows.GetEnumerator
    End Function

    Public Overrides Function Clone() As DataTable
        Dim cln As AccountTypeTable = CType(MyBase.Clone, AccountTypeTable)
        cln.InitVars()
        Return cln
    End Function

    Protected Overrides Function CreateInstance() As DataTable
        Return New AccountTypeTable
    End Function

    ''' <summary>
    ''' Rebinds both fields by name. A column missing from Columns leaves its field Nothing.
    ''' </summary>
    Friend Sub InitVars()
        m_AccountTypeIDColumn = MyBase.Columns("AccountTypeID")
        m_NameColumn = MyBase.Columns("Name")
    End Sub

    Private Sub InitClass()
        m_AccountTypeIDColumn = New DataColumn("AccountTypeID", GetType(System.Int32), Nothing, System.Data.MappingType.Element)
        MyBase.Columns.Add(m_AccountTypeIDColumn)
        m_AccountTypeIDColumn.AllowDBNull = True
        m_AccountTypeIDColumn.Caption = "Account Type"
        m_AccountTypeIDColumn.DefaultValue = 0
        ' The key's unique constraint rejects a second row with the same AccountTypeID, including
        ' two rows left at the default 0.
        MyBase.PrimaryKey = New DataColumn() {m_AccountTypeIDColumn}
        m_NameColumn = New DataColumn("Name", GetType(System.String), Nothing, System.Data.MappingType.Element)
        MyBase.Columns.Add(m_NameColumn)
        m_NameColumn.AllowDBNull = True
        m_NameColumn.Caption = "Name"
        m_NameColumn.DefaultValue = ""
    End Sub

    ''' <summary>
    ''' This table has no date column, so no default is refreshed before NewRow. The row stays
    ''' detached until it is passed to AddAccountTypeRow.
    ''' </summary>
    Public Function NewAccountTypeRow() As AccountTypeRow
        Return CType(Me.NewRow, AccountTypeRow)
    End Function

    Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
        Return New AccountTypeRow(builder)
    End Function

    Protected Overrides Function GetRowType() As System.Type
        Return GetType(AccountTypeRow)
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
    ''' Removes the row outright rather than marking it Deleted. A row that is not in this table
    ''' throws.
    ''' </summary>
    Public Sub RemoveAccountTypeRow(ByVal row As AccountTypeRow)
        Me.Rows.Remove(row)
    End Sub

    ''' <summary>
    ''' Values are assigned by position, AccountTypeID first and then Name, matching the column
    ''' order in InitClass, so NewRow's defaults are overwritten. For example, AddAccountTypeRow(2,
    ''' "Cash") stores 2 and Cash; a second call with 2 throws from Rows.Add.
    ''' </summary>
    Public Function AddAccountTypeRow(ByVal AccountTypeID As Integer, ByVal Name As String) As AccountTypeRow
        Dim rowAccountTypeRow As AccountTypeRow = CType(Me.NewRow, AccountTypeRow)
        Dim columnValuesArray() As Object = New Object() {AccountTypeID, Name}
        rowAccountTypeRow.ItemArray = columnValuesArray
        Me.Rows.Add(rowAccountTypeRow)
        Return rowAccountTypeRow
    End Function
End Class
End Namespace
