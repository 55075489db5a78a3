' Holds category type records in memory as a typed table of two columns: the integer key
' CategoryTypeID and Name. InitClass builds the schema for a new table, and InitVars rebinds the
' column fields on a clone. Rows created here pass through NewRowFromBuilder and so are
' CategoryTypeRow objects, which the typed members cast to and from DataRow.
Namespace Schema
<System.Diagnostics.DebuggerStepThrough()> _
Public Class CategoryTypeTable
    Inherits DataTable
    Implements IEnumerable

    Private m_CategoryTypeIDColumn As DataColumn
    Private m_NameColumn As DataColumn


    Friend Sub New()
        MyBase.New("CategoryTypeTable")
        InitClass()
    End Sub
    ''' <summary>
    ''' Copies settings but no columns, so both column fields stay Nothing until InitVars runs. The
    ''' source must have a DataSet, which is read without a check.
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

    Default Public ReadOnly Property Item(ByVal index As Integer) As CategoryTypeRow
        Get
            Return CType(Me.Rows(index), CategoryTypeRow)
        End Get
    End Property


    Friend ReadOnly Property CategoryTypeIDColumn() As DataColumn
        Get
            Return Me.m_CategoryTypeIDColumn
        End Get
    End Property
    Friend ReadOnly Property NameColumn() As DataColumn
        Get
            Return Me.m_NameColumn
        End Get
    End Property

    Public Sub AddCategoryTypeRow(ByVal row As CategoryTypeRow)
        Me.Rows.Add(CType(row, DataRow))
    End Sub

    ''' <summary>
    ''' Rows.Find relies on the primary key; it returns Nothing when no row matches.
    ''' </summary>
    Public Function FindByPrimaryKey(ByVal CategoryTypeID As Int32) As CategoryTypeRow
        Return CType(Me.Rows.Find(New Object() {CategoryTypeID}), CategoryTypeRow)
    End Function

    Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
        Return Me.Rows.GetEnumerator
    End Function

    ''' <summary>
    ''' Without InitVars, the clone's column fields would stay unset even though its Columns
    ''' collection holds both columns.
    ''' </summary>
    Public Overrides Function Clone() As DataTable
        Dim cln As CategoryTypeTable = CType(MyBase.Clone, CategoryTypeTable)
        cln.InitVars()
        Return cln
    End Function

    Protected Overrides Function CreateInstance() As DataTable
        Return New CategoryTypeTable
    End Function

    ''' <summary>
    ''' A column name that is not present leaves its field Nothing.
    ''' </summary>
    Friend Sub InitVars()
        Me.m_CategoryTypeIDColumn = Me.Columns("CategoryTypeID")
        Me.m_NameColumn = Me.Columns("Name")
    End Sub

    Private Sub InitClass()
        Me.m_CategoryTypeIDColumn = New DataColumn("CategoryTypeID", GetType(Int32), Nothing, System.Data.MappingType.Element)
        Me.Columns.Add(Me.m_CategoryTypeIDColumn)
        Me.m_CategoryTypeIDColumn.AllowDBNull = True
        Me.m_CategoryTypeIDColumn.Caption = "Category Type"
        Me.m_CategoryTypeIDColumn.DefaultValue = 0
        ' The primary key makes CategoryTypeID unique and non-nullable despite the AllowDBNull
        ' line above. Since its default is 0, adding a second row with an unset ID throws
        ' ConstraintException.
        Me.PrimaryKey = New DataColumn() {Me.m_CategoryTypeIDColumn}

        Me.m_NameColumn = New DataColumn("Name", GetType(String), Nothing, System.Data.MappingType.Element)
        Me.Columns.Add(Me.m_NameColumn)
        Me.m_NameColumn.AllowDBNull = True
        Me.m_NameColumn.Caption = "Name"
        ' A new row's Name reads as an empty string rather than DBNull.
        Me.m_NameColumn.DefaultValue = String.Empty
    End Sub

    Public Function NewCategoryTypeRow() As CategoryTypeRow
        Return CType(Me.NewRow, CategoryTypeRow)
    End Function

    ''' <summary>
    ''' The base NewRow calls this, which is why the casts to CategoryTypeRow elsewhere succeed.
    ''' </summary>
    Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
        Return New CategoryTypeRow(builder)
    End Function

    Protected Overrides Function GetRowType() As System.Type
        Return GetType(CategoryTypeRow)
    End Function

    ''' <summary>
    ''' These overrides only forward to the base, so the row events keep firing for handlers.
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

    Public Sub RemoveCategoryTypeRow(ByVal row As CategoryTypeRow)
        Me.Rows.Remove(CType(row, DataRow))
    End Sub

    Public Function AddCategoryTypeRow(ByVal CategoryTypeID As Int32, ByVal Name As String) As CategoryTypeRow
        Dim rowCategoryTypeRow As CategoryTypeRow = CType(Me.NewRow, CategoryTypeRow)
        ' Values go in by position, matching the InitClass order of CategoryTypeID, then Name.
        rowCategoryTypeRow.ItemArray = New Object() {CategoryTypeID, Name}
        Me.Rows.Add(rowCategoryTypeRow)
        Return rowCategoryTypeRow
    End Function
End Class
End Namespace
