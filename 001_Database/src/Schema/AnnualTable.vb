' Defines a typed DataTable for annual records with six columns: AnnualID as the single-column
' primary key, and Residual and Value as Double amounts that default to 0. NewRowFromBuilder makes
' every row an AnnualRow, so the casts in Item, FindByPrimaryKey and AddAnnualRow hold.
' NewAnnualRow refreshes the DateStamp default and returns a detached row for AddAnnualRow, while
' the value-list overload fills a row by position and adds it. After Clone, InitVars rebinds the
' column fields by name.
Option Strict Off
Option Explicit On

Imports System.ComponentModel

Namespace Schema

''' <summary>
''' Represents a strongly typed in-memory cache of data.
''' </summary>

<DebuggerStepThrough()> _
Public Class AnnualTable
    Inherits DataTable
    Implements System.Collections.IEnumerable

    ''' <summary>
    ''' Each field is set by InitClass or InitVars. On a table built with the copy constructor, the
    ''' fields remain Nothing until InitVars runs.
    ''' </summary>
    Private m_AnnualIDColumn As DataColumn
    Private m_AccountIDColumn As DataColumn
    Private m_DateStampColumn As DataColumn
    Private m_EmployeeIDColumn As DataColumn
    Private m_ResidualColumn As DataColumn
    Private m_ValueColumn As DataColumn

    Friend Sub New()
        MyBase.New("AnnualTable")
        InitClass()
    End Sub

    ''' <summary>
    ''' Copies CaseSensitive, Locale and Namespace only where the source differs from its DataSet,
    ''' which must exist. No columns or key are created.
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
    ''' creates only AnnualRow instances.
    ''' </summary>
    Public Default ReadOnly Property Item(ByVal index As Integer) As AnnualRow
        Get
            Return CType(Me.Rows(index), AnnualRow)
        End Get
    End Property

    Friend ReadOnly Property AnnualIDColumn() As DataColumn
        Get
            Return m_AnnualIDColumn
        End Get
    End Property

    Friend ReadOnly Property AccountIDColumn() As DataColumn
        Get
            Return m_AccountIDColumn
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

    Friend ReadOnly Property ResidualColumn() As DataColumn
        Get
            Return m_ResidualColumn
        End Get
    End Property

    Friend ReadOnly Property ValueColumn() As DataColumn
        Get
            Return m_ValueColumn
        End Get
    End Property

    Public Sub AddAnnualRow(ByVal row As AnnualRow)
        Me.Rows.Add(row)
    End Sub

    ''' <summary>
    ''' Returns Nothing when no row holds that AnnualID.
    ''' </summary>
    Public Function FindByPrimaryKey(ByVal AnnualID As Integer) As AnnualRow
        Return CType(Me.Rows.Find(New Object() {AnnualID}), AnnualRow)
    End Function

    Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
        Return Me.Rows.GetEnumerator
    End Function

    ''' <summary>
    ''' Calling InitVars after the base Clone binds the fields to the copy's own columns by name.
    ''' </summary>
    Public Overrides Function Clone() As DataTable
        Dim cln As AnnualTable = CType(MyBase.Clone, AnnualTable)
        cln.InitVars()
        Return cln
    End Function

    Protected Overrides Function CreateInstance() As DataTable
        Return New AnnualTable
    End Function

    ''' <summary>
    ''' A name missing from Columns leaves its field Nothing, so a column rename must be made here
    ''' and in InitClass alike.
    ''' </summary>
    Friend Sub InitVars()
        m_AnnualIDColumn = MyBase.Columns("AnnualID")
        m_AccountIDColumn = MyBase.Columns("AccountID")
        m_DateStampColumn = MyBase.Columns("DateStamp")
        m_EmployeeIDColumn = MyBase.Columns("EmployeeID")
        m_ResidualColumn = MyBase.Columns("Residual")
        m_ValueColumn = MyBase.Columns("Value")
    End Sub

    ''' <summary>
    ''' The column order here sets the positions that AddAnnualRow fills through ItemArray, with
    ''' Residual coming before Value.
    ''' </summary>
    Private Sub InitClass()
        m_AnnualIDColumn = New DataColumn("AnnualID", GetType(System.Int32), Nothing, System.Data.MappingType.Element)
        MyBase.Columns.Add(m_AnnualIDColumn)
        m_AnnualIDColumn.AllowDBNull = True
        m_AnnualIDColumn.Caption = "Annual"
        m_AnnualIDColumn.DefaultValue = 0
        ' The unique key rejects a second row with the same AnnualID, including two rows left at
        ' the default 0.
        MyBase.PrimaryKey = New DataColumn() {m_AnnualIDColumn}
        m_AccountIDColumn = New DataColumn("AccountID", GetType(System.Int32), Nothing, System.Data.MappingType.Element)
        MyBase.Columns.Add(m_AccountIDColumn)
        m_AccountIDColumn.AllowDBNull = True
        m_AccountIDColumn.Caption = "Account"
        m_AccountIDColumn.DefaultValue = 0
        m_DateStampColumn = New DataColumn("DateStamp", GetType(System.DateTime), Nothing, System.Data.MappingType.Element)
        MyBase.Columns.Add(m_DateStampColumn)
        m_DateStampColumn.AllowDBNull = True
        m_DateStampColumn.Caption = "Date Stamp"
        ' NewAnnualRow reads Now again, so a row that relies on the default gets its own timestamp.
        m_DateStampColumn.DefaultValue = System.DateTime.Now
        m_EmployeeIDColumn = New DataColumn("EmployeeID", GetType(System.Int32), Nothing, System.Data.MappingType.Element)
        MyBase.Columns.Add(m_EmployeeIDColumn)
        m_EmployeeIDColumn.AllowDBNull = True
        m_EmployeeIDColumn.Caption = "Employee"
        m_EmployeeIDColumn.DefaultValue = 0
        m_ResidualColumn = New DataColumn("Residual", GetType(System.Double), Nothing, System.Data.MappingType.Element)
        MyBase.Columns.Add(m_ResidualColumn)
        m_ResidualColumn.AllowDBNull = True
        m_ResidualColumn.Caption = "Residual"
        m_ResidualColumn.DefaultValue = 0
        m_ValueColumn = New DataColumn("Value", GetType(System.Double), Nothing, System.Data.MappingType.Element)
        MyBase.Columns.Add(m_ValueColumn)
        m_ValueColumn.AllowDBNull = True
        m_ValueColumn.Caption = "Value"
        m_ValueColumn.DefaultValue = 0
    End Sub

    ''' <summary>
    ''' Refreshes the DateStamp default just before NewRow copies the defaults into the row. The row
    ''' stays detached until it is passed to AddAnnualRow.
    ''' </summary>
    Public Function NewAnnualRow() As AnnualRow
        m_DateStampColumn.DefaultValue = System.DateTime.Now
        Return CType(Me.NewRow, AnnualRow)
    End Function

    Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
        Return New AnnualRow(builder)
    End Function

    Protected Overrides Function GetRowType() As System.Type
        Return GetType(AnnualRow)
    End Function

    ''' <summary>
    ''' These overrides only call the base method, which raises the matching public row event.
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
    Public Sub RemoveAnnualRow(ByVal row As AnnualRow)
        Me.Rows.Remove(row)
    End Sub

    ''' <summary>
    ''' ItemArray replaces all six values by position. For example, AddAnnualRow(4, 2, d, 9, 0.5,
    ''' 10) stores 0.5 in Residual and 10 in Value. A second row with AnnualID 4 throws on Rows.Add.
    ''' </summary>
    Public Function AddAnnualRow(ByVal AnnualID As Integer, ByVal AccountID As Integer, ByVal DateStamp As Date, ByVal EmployeeID As Integer, ByVal Residual As Double, ByVal Value As Double) As AnnualRow
        Dim rowAnnualRow As AnnualRow = CType(Me.NewRow, AnnualRow)
        Dim columnValuesArray() As Object = New Object() {AnnualID, AccountID, DateStamp, EmployeeID, Residual, Value}
        rowAnnualRow.ItemArray = columnValuesArray
        Me.Rows.Add(rowAnnualRow)
        Return rowAnnualRow
    End Function
End Class
End Namespace
