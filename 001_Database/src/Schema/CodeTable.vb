' Holds code records in memory as a typed table of two columns: the integer key CodeID and Name.
' InitClass creates the schema for a new table, and InitVars rebinds the column fields on a clone.
' Rows are built through NewRowFromBuilder as CodeRow objects, which the typed members cast from
' DataRow.
Namespace Schema
<System.Diagnostics.DebuggerStepThrough()> _
Public Class CodeTable
    Inherits DataTable
    Implements IEnumerable

    Private m_CodeIDColumn As DataColumn
    Private m_NameColumn As DataColumn


    Friend Sub New()
        MyBase.New("CodeTable")
        InitClass()
    End Sub
    ''' <summary>
    ''' Copies settings only; no columns are made, and the fields stay Nothing until InitVars runs.
    ''' The source must have a DataSet.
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

    <System.ComponentModel.Browsable(False)> _
    Public ReadOnly Property Count() As Integer
        Get
            Return Me.Rows.Count
        End Get
    End Property

    Default Public ReadOnly Property Item(ByVal index As Integer) As CodeRow
        Get
            Return CType(Me.Rows(index), CodeRow)
        End Get
    End Property


    Friend ReadOnly Property CodeIDColumn() As DataColumn
        Get
            Return Me.m_CodeIDColumn
        End Get
    End Property
    Friend ReadOnly Property NameColumn() As DataColumn
        Get
            Return Me.m_NameColumn
        End Get
    End Property

    Public Sub AddCodeRow(ByVal row As CodeRow)
        Me.Rows.Add(CType(row, DataRow))
    End Sub

    ''' <summary>
    ''' Returns Nothing if no row carries that CodeID.
    ''' </summary>
    Public Function FindByPrimaryKey(ByVal CodeID As Int32) As CodeRow
        Return CType(Me.Rows.Find(New Object() {CodeID}), CodeRow)
    End Function

    Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
        Return Me.Rows.GetEnumerator
    End Function

    ''' <summary>
    ''' After the base copy, InitVars fetches both columns by name so the clone's fields refer to
    ''' its own columns.
    ''' </summary>
    Public Overrides Function Clone() As DataTable
        Dim cln As CodeTable = CType(MyBase.Clone, CodeTable)
        cln.InitVars()
        Return cln
    End Function

    ''' <summary>
    ''' New runs InitClass, so the base Clone receives an instance that already has its columns and
    ''' key.
    ''' </summary>
    Protected Overrides Function CreateInstance() As DataTable
        Return New CodeTable
    End Function

    Friend Sub InitVars()
        Me.m_CodeIDColumn = Me.Columns("CodeID")
        Me.m_NameColumn = Me.Columns("Name")
    End Sub

    Private Sub InitClass()
        Me.m_CodeIDColumn = New DataColumn("CodeID", GetType(Int32), Nothing, System.Data.MappingType.Element)
        Me.Columns.Add(Me.m_CodeIDColumn)
        Me.m_CodeIDColumn.AllowDBNull = True
        Me.m_CodeIDColumn.Caption = "Code"
        Me.m_CodeIDColumn.DefaultValue = 0
        ' As primary key, CodeID becomes unique and non-nullable, overriding AllowDBNull. With a
        ' default of 0, a second row left at 0 makes Rows.Add throw ConstraintException.
        Me.PrimaryKey = New DataColumn() {Me.m_CodeIDColumn}

        Me.m_NameColumn = New DataColumn("Name", GetType(String), Nothing, System.Data.MappingType.Element)
        Me.Columns.Add(Me.m_NameColumn)
        Me.m_NameColumn.AllowDBNull = True
        Me.m_NameColumn.Caption = "Name"
        ' New rows read Name as an empty string rather than DBNull.
        Me.m_NameColumn.DefaultValue = String.Empty
    End Sub

    ''' <summary>
    ''' The returned row is detached; it counts toward Count only after AddCodeRow.
    ''' </summary>
    Public Function NewCodeRow() As CodeRow
        Return CType(Me.NewRow, CodeRow)
    End Function

    Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
        Return New CodeRow(builder)
    End Function

    Protected Overrides Function GetRowType() As System.Type
        Return GetType(CodeRow)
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
    ''' Removes the row rather than marking it for deletion.
    ''' </summary>
    Public Sub RemoveCodeRow(ByVal row As CodeRow)
        Me.Rows.Remove(CType(row, DataRow))
    End Sub

    Public Function AddCodeRow(ByVal CodeID As Int32, ByVal Name As String) As CodeRow
        Dim rowCodeRow As CodeRow = CType(Me.NewRow, CodeRow)
        ' Positions follow InitClass: CodeID first, then Name. A Nothing Name keeps the
        ' empty-string default.
        rowCodeRow.ItemArray = New Object() {CodeID, Name}
        Me.Rows.Add(rowCodeRow)
        Return rowCodeRow
    End Function
End Class
End Namespace
