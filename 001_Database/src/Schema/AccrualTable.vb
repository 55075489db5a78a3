' Defines a typed DataTable for accrual records with eight columns, AccrualID as the single-column
' primary key, and a field for each column for direct access. NewRowFromBuilder makes every row an
' AccrualRow, which the casts in Item, FindByPrimaryKey and AddAccrualRow depend on. NewAccrualRow
' refreshes the DateStamp default and returns a detached row to be added with AddAccrualRow, while
' the value-list overload fills a row by position and adds it. InitVars rebinds the column fields
' by name after Clone.
Option Strict Off
Option Explicit On

Imports System.ComponentModel

Namespace Schema

''' <summary>
''' Represents a strongly typed in-memory cache of data.
''' </summary>

<DebuggerStepThrough()> _
Public Class AccrualTable
    Inherits DataTable
    Implements System.Collections.IEnumerable

    ''' <summary>
    ''' Each field is set by InitClass or InitVars. On a table built with the copy constructor, the
    ''' fields are Nothing until InitVars runs.
    ''' </summary>
    Private m_AccrualIDColumn As DataColumn
    Private m_AccountIDColumn As DataColumn
    Private m_CommentColumn As DataColumn
    Private m_DateStampColumn As DataColumn
    Private m_EmployeeIDColumn As DataColumn
    Private m_EndDateColumn As DataColumn
    Private m_StartDateColumn As DataColumn
    Private m_TakenColumn As DataColumn

    Friend Sub New()
        MyBase.New("AccrualTable")
        InitClass()
    End Sub

    ''' <summary>
    ''' Copies table settings only where the source differs from its DataSet, which must exist. No
    ''' columns or key are created here.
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

    ''' <summary>
    ''' An index outside 0 to Count - 1 throws from Rows. The cast holds because NewRowFromBuilder
    ''' creates only AccrualRow instances.
    ''' </summary>
    Public Default ReadOnly Property Item(ByVal index As Integer) As AccrualRow
        Get
            Return CType(Me.Rows(index), AccrualRow)
        End Get
    End Property

    Friend ReadOnly Property AccrualIDColumn() As DataColumn
        Get
            Return m_AccrualIDColumn
        End Get
    End Property

    Friend ReadOnly Property AccountIDColumn() As DataColumn
        Get
            Return m_AccountIDColumn
        End Get
    End Property

    Friend ReadOnly Property CommentColumn() As DataColumn
        Get
            Return m_CommentColumn
        End Get
    End Property

    Friend ReadOnly Property DateStampColumn() As DataColumn
        Get
            Return m_DateStampColumn
        End Get
    End Property

    Friend ReadOnly Property EmployeeIDColumn() As DataColumn
        Get
            Return m_EmployeeIDColumn
        End Get
    End Property

    Friend ReadOnly Property EndDateColumn() As DataColumn
        Get
            Return m_EndDateColumn
        End Get
    End Property

    Friend ReadOnly Property StartDateColumn() As DataColumn
        Get
            Return m_StartDateColumn
        End Get
    End Property

    Friend ReadOnly Property TakenColumn() As DataColumn
        Get
            Return m_TakenColumn
        End Get
    End Property

    Public Sub AddAccrualRow(ByVal row As AccrualRow)
        Me.Rows.Add(row)
    End Sub

    ''' <summary>
    ''' Returns Nothing when no row holds that AccrualID.
    ''' </summary>
    Public Function FindByPrimaryKey(ByVal AccrualID As Integer) As AccrualRow
        Return CType(Me.Rows.Find(New Object() {AccrualID}), AccrualRow)
    End Function

    Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
        Return Me.Rows.GetEnumerator
    End Function

    ''' <summary>
    ''' Calling InitVars after the base Clone binds the fields to the copy's columns by name.
    ''' </summary>
    Public Overrides Function Clone() As DataTable
        Dim cln As AccrualTable = CType(MyBase.Clone, AccrualTable)
        cln.InitVars()
        Return cln
    End Function

    Protected Overrides Function CreateInstance() As DataTable
        Return New AccrualTable
    End Function

    ''' <summary>
    ''' A name missing from Columns leaves its field Nothing, so a column rename must be made here
    ''' and in InitClass alike.
    ''' </summary>
    Friend Sub InitVars()
        m_AccrualIDColumn = MyBase.Columns("AccrualID")
        m_AccountIDColumn = MyBase.Columns("AccountID")
        m_CommentColumn = MyBase.Columns("Comment")
        m_DateStampColumn = MyBase.Columns("DateStamp")
        m_EmployeeIDColumn = MyBase.Columns("EmployeeID")
        m_EndDateColumn = MyBase.Columns("EndDate")
        m_StartDateColumn = MyBase.Columns("StartDate")
        m_TakenColumn = MyBase.Columns("Taken")
    End Sub

    ''' <summary>
    ''' The column order here is the order in which AddAccrualRow's ItemArray fills values. EndDate
    ''' comes before StartDate in both places.
    ''' </summary>
    Private Sub InitClass()
        m_AccrualIDColumn = New DataColumn("AccrualID", GetType(System.Int32), Nothing, System.Data.MappingType.Element)
        MyBase.Columns.Add(m_AccrualIDColumn)
        m_AccrualIDColumn.AllowDBNull = True
        m_AccrualIDColumn.Caption = "Accrual"
        m_AccrualIDColumn.DefaultValue = 0
        ' The unique key rejects a second row with the same AccrualID, including two rows left at
        ' the default 0.
        MyBase.PrimaryKey = New DataColumn() {m_AccrualIDColumn}
        m_AccountIDColumn = New DataColumn("AccountID", GetType(System.Int32), Nothing, System.Data.MappingType.Element)
        MyBase.Columns.Add(m_AccountIDColumn)
        m_AccountIDColumn.AllowDBNull = True
        m_AccountIDColumn.Caption = "Account"
        m_AccountIDColumn.DefaultValue = 0
        m_CommentColumn = New DataColumn("Comment", GetType(System.String), Nothing, System.Data.MappingType.Element)
        MyBase.Columns.Add(m_CommentColumn)
        m_CommentColumn.AllowDBNull = True
        m_CommentColumn.Caption = "Comment"
        m_CommentColumn.DefaultValue = ""
        m_DateStampColumn = New DataColumn("DateStamp", GetType(System.DateTime), Nothing, System.Data.MappingType.Element)
        MyBase.Columns.Add(m_DateStampColumn)
        m_DateStampColumn.AllowDBNull = True
        m_DateStampColumn.Caption = "Date Stamp"
        ' NewAccrualRow reads Now again, so a defaulted row gets its own creation moment.
        m_DateStampColumn.DefaultValue = System.DateTime.Now
        m_EmployeeIDColumn = New DataColumn("EmployeeID", GetType(System.Int32), Nothing, System.Data.MappingType.Element)
        MyBase.Columns.Add(m_EmployeeIDColumn)
        m_EmployeeIDColumn.AllowDBNull = True
        m_EmployeeIDColumn.Caption = "Employee"
        m_EmployeeIDColumn.DefaultValue = 0
        m_EndDateColumn = New DataColumn("EndDate", GetType(System.DateTime), Nothing, System.Data.MappingType.Element)
        MyBase.Columns.Add(m_EndDateColumn)
        m_EndDateColumn.AllowDBNull = True
        m_EndDateColumn.Caption = "End Date"
        ' The EndDate and StartDate defaults are each read once, here. Rows that set neither date
        ' get this table's construction time in both, and no rule keeps StartDate at or before
        ' EndDate.
        m_EndDateColumn.DefaultValue = System.DateTime.Now
        m_StartDateColumn = New DataColumn("StartDate", GetType(System.DateTime), Nothing, System.Data.MappingType.Element)
        MyBase.Columns.Add(m_StartDateColumn)
        m_StartDateColumn.AllowDBNull = True
        m_StartDateColumn.Caption = "Start Date"
        m_StartDateColumn.DefaultValue = System.DateTime.Now
        m_TakenColumn = New DataColumn("Taken", GetType(System.Double), Nothing, System.Data.MappingType.Element)
        MyBase.Columns.Add(m_TakenColumn)
        m_TakenColumn.AllowDBNull = True
        m_TakenColumn.Caption = "Taken"
        m_TakenColumn.DefaultValue = 0
    End Sub

    ''' <summary>
    ''' Refreshes only the DateStamp default just before NewRow copies the defaults into the row.
    ''' The row stays detached until it is passed to AddAccrualRow.
    ''' </summary>
    Public Function NewAccrualRow() As AccrualRow
        m_DateStampColumn.DefaultValue = System.DateTime.Now
        Return CType(Me.NewRow, AccrualRow)
    End Function

    Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
        Return New AccrualRow(builder)
    End Function

    Protected Overrides Function GetRowType() As System.Type
        Return GetType(AccrualRow)
    End Function

    ''' <summary>
    ''' These overrides only call the base method, which raises the public RowChanged, RowChanging,
    ''' RowDeleted and RowDeleting events.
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
    ''' Removes the row outright instead of marking it Deleted. A row that is not in the table
    ''' throws.
    ''' </summary>
    Public Sub RemoveAccrualRow(ByVal row As AccrualRow)
        Me.Rows.Remove(row)
    End Sub

    ''' <summary>
    ''' ItemArray replaces all eight values by position. For example, AddAccrualRow(7, 3, "", d, 12,
    ''' e, s, 1.5) stores e in EndDate and s in StartDate, so passing the dates in start-then-end
    ''' order would swap them. A second row with AccrualID 7 throws on Rows.Add.
    ''' </summary>
    Public Function AddAccrualRow(ByVal AccrualID As Integer, ByVal AccountID As Integer, ByVal Comment As String, ByVal DateStamp As Date, ByVal EmployeeID As Integer, ByVal EndDate As Date, ByVal StartDate As Date, ByVal Taken As Double) As AccrualRow
        Dim rowAccrualRow As AccrualRow = CType(Me.NewRow, AccrualRow)
        Dim columnValuesArray() As Object = New Object() {AccrualID, AccountID, Comment, DateStamp, EmployeeID, EndDate, StartDate, Taken}
        rowAccrualRow.ItemArray = columnValuesArray
        Me.Rows.Add(rowAccrualRow)
        Return rowAccrualRow
    End Function
End Class
End Namespace
