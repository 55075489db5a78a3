' Holds category records in memory as a typed table of seven columns keyed on the integer
' CategoryID. A fresh table gets its columns and primary key from InitClass. A clone reuses
' columns that already exist, and InitVars points the column fields at them. NewRow goes through
' NewRowFromBuilder, so rows made by this table are CategoryRow objects. The typed Add, Find,
' Remove and indexer members only cast between DataRow and CategoryRow around the base Rows
' collection.
Namespace Schema
''' <summary>
''' The debugger steps over this class's members instead of stopping inside them.
''' </summary>
<System.Diagnostics.DebuggerStepThrough()> _
Public Class CategoryTable
    Inherits DataTable
    Implements IEnumerable

    ''' <summary>
    ''' These cached column references back the Friend column properties. InitClass sets them on a
    ''' new table and InitVars sets them on a clone; until one of those runs they are Nothing.
    ''' </summary>
    Private m_CategoryIDColumn As DataColumn
    Private m_AcronymColumn As DataColumn
    Private m_CategoryTypeIDColumn As DataColumn
    Private m_DescriptionColumn As DataColumn
    Private m_NameColumn As DataColumn
    Private m_ParentIDColumn As DataColumn
    Private m_SequenceColumn As DataColumn


    Friend Sub New()
        MyBase.New("CategoryTable")
        InitClass()
    End Sub
    ''' <summary>
    ''' Copies table-level settings only. It creates no columns and leaves the column fields Nothing
    ''' until InitVars runs. The source table must belong to a DataSet, because its DataSet
    ''' properties are read without a check.
    ''' </summary>
    Friend Sub New(ByVal table As DataTable)
        MyBase.New(table.TableName)
        ' CaseSensitive, Locale and Namespace are copied only where the source differs from its
        ' own DataSet. Locale is compared by culture name rather than by object.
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

    ''' <summary>
    ''' Indexes by position in Rows, not by key, and an index outside 0 to Count-1 throws.
    ''' </summary>
    Default Public ReadOnly Property Item(ByVal index As Integer) As CategoryRow
        Get
            Return CType(Me.Rows(index), CategoryRow)
        End Get
    End Property


    Friend ReadOnly Property CategoryIDColumn() As DataColumn
        Get
            Return Me.m_CategoryIDColumn
        End Get
    End Property
    Friend ReadOnly Property AcronymColumn() As DataColumn
        Get
            Return Me.m_AcronymColumn
        End Get
    End Property
    Friend ReadOnly Property CategoryTypeIDColumn() As DataColumn
        Get
            Return Me.m_CategoryTypeIDColumn
        End Get
    End Property
    Friend ReadOnly Property DescriptionColumn() As DataColumn
        Get
            Return Me.m_DescriptionColumn
        End Get
    End Property
    Friend ReadOnly Property NameColumn() As DataColumn
        Get
            Return Me.m_NameColumn
        End Get
    End Property
    Friend ReadOnly Property ParentIDColumn() As DataColumn
        Get
            Return Me.m_ParentIDColumn
        End Get
    End Property
    Friend ReadOnly Property SequenceColumn() As DataColumn
        Get
            Return Me.m_SequenceColumn
        End Get
    End Property

    ''' <summary>
    ''' Rows.Add throws if the row already belongs to a table.
    ''' </summary>
    Public Sub AddCategoryRow(ByVal row As CategoryRow)
        Me.Rows.Add(CType(row, DataRow))
    End Sub

    ''' <summary>
    ''' Searches on the primary key set in InitClass and returns Nothing when no row has that
    ''' CategoryID.
    ''' </summary>
    Public Function FindByPrimaryKey(ByVal CategoryID As Int32) As CategoryRow
        Return CType(Me.Rows.Find(New Object() {CategoryID}), CategoryRow)
    End Function

    Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
        Return Me.Rows.GetEnumerator
    End Function

    ''' <summary>
    ''' The base Clone builds the copy through CreateInstance, so the cast to CategoryTable holds.
    ''' InitVars then rebinds the fields to the copy's own columns.
    ''' </summary>
    Public Overrides Function Clone() As DataTable
        Dim cln As CategoryTable = CType(MyBase.Clone, CategoryTable)
        cln.InitVars()
        Return cln
    End Function

    ''' <summary>
    ''' New runs InitClass, so the instance handed to the base Clone already has its columns and
    ''' key.
    ''' </summary>
    Protected Overrides Function CreateInstance() As DataTable
        Return New CategoryTable
    End Function

    ''' <summary>
    ''' Looks up each column by name; a name missing from Columns leaves its field Nothing.
    ''' </summary>
    Friend Sub InitVars()
        Me.m_CategoryIDColumn = Me.Columns("CategoryID")
        Me.m_AcronymColumn = Me.Columns("Acronym")
        Me.m_CategoryTypeIDColumn = Me.Columns("CategoryTypeID")
        Me.m_DescriptionColumn = Me.Columns("Description")
        Me.m_NameColumn = Me.Columns("Name")
        Me.m_ParentIDColumn = Me.Columns("ParentID")
        Me.m_SequenceColumn = Me.Columns("Sequence")
    End Sub

    ''' <summary>
    ''' Adds the columns in the order that the value array in AddCategoryRow depends on.
    ''' </summary>
    Private Sub InitClass()
        Me.m_CategoryIDColumn = New DataColumn("CategoryID", GetType(Int32), Nothing, System.Data.MappingType.Element)
        Me.Columns.Add(Me.m_CategoryIDColumn)
        Me.m_CategoryIDColumn.AllowDBNull = True
        Me.m_CategoryIDColumn.Caption = "Category"
        Me.m_CategoryIDColumn.DefaultValue = 0
        ' Making CategoryID the primary key also makes it unique and non-nullable, which overrides
        ' the AllowDBNull set above. With DefaultValue 0, two rows added without their own
        ' CategoryID both get 0, and the second Rows.Add throws ConstraintException.
        Me.PrimaryKey = New DataColumn() {Me.m_CategoryIDColumn}

        Me.m_AcronymColumn = New DataColumn("Acronym", GetType(String), Nothing, System.Data.MappingType.Element)
        Me.Columns.Add(Me.m_AcronymColumn)
        Me.m_AcronymColumn.AllowDBNull = True
        Me.m_AcronymColumn.Caption = "Acronym"
        ' Because of these defaults, a fresh row reads an empty string or 0 instead of DBNull.
        Me.m_AcronymColumn.DefaultValue = String.Empty

        Me.m_CategoryTypeIDColumn = New DataColumn("CategoryTypeID", GetType(Int32), Nothing, System.Data.MappingType.Element)
        Me.Columns.Add(Me.m_CategoryTypeIDColumn)
        Me.m_CategoryTypeIDColumn.AllowDBNull = True
        Me.m_CategoryTypeIDColumn.Caption = "Category Type"
        Me.m_CategoryTypeIDColumn.DefaultValue = 0

        Me.m_DescriptionColumn = New DataColumn("Description", GetType(String), Nothing, System.Data.MappingType.Element)
        Me.Columns.Add(Me.m_DescriptionColumn)
        Me.m_DescriptionColumn.AllowDBNull = True
        Me.m_DescriptionColumn.Caption = "Description"
        Me.m_DescriptionColumn.DefaultValue = String.Empty

        Me.m_NameColumn = New DataColumn("Name", GetType(String), Nothing, System.Data.MappingType.Element)
        Me.Columns.Add(Me.m_NameColumn)
        Me.m_NameColumn.AllowDBNull = True
        Me.m_NameColumn.Caption = "Name"
        Me.m_NameColumn.DefaultValue = String.Empty

        Me.m_ParentIDColumn = New DataColumn("ParentID", GetType(Int32), Nothing, System.Data.MappingType.Element)
        Me.Columns.Add(Me.m_ParentIDColumn)
        Me.m_ParentIDColumn.AllowDBNull = True
        Me.m_ParentIDColumn.Caption = "Parent"
        Me.m_ParentIDColumn.DefaultValue = 0

        Me.m_SequenceColumn = New DataColumn("Sequence", GetType(Int32), Nothing, System.Data.MappingType.Element)
        Me.Columns.Add(Me.m_SequenceColumn)
        Me.m_SequenceColumn.AllowDBNull = True
        Me.m_SequenceColumn.Caption = "Sequence"
        Me.m_SequenceColumn.DefaultValue = 0
    End Sub

    ''' <summary>
    ''' The returned row is detached until it is passed to AddCategoryRow.
    ''' </summary>
    Public Function NewCategoryRow() As CategoryRow
        Return CType(Me.NewRow, CategoryRow)
    End Function

    Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
        Return New CategoryRow(builder)
    End Function

    Protected Overrides Function GetRowType() As System.Type
        Return GetType(CategoryRow)
    End Function

    ''' <summary>
    ''' The four row-event overrides only call the base, so the RowChanged, RowChanging, RowDeleted
    ''' and RowDeleting events are still raised.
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
    ''' Removes the row from Rows outright rather than marking it deleted.
    ''' </summary>
    Public Sub RemoveCategoryRow(ByVal row As CategoryRow)
        Me.Rows.Remove(CType(row, DataRow))
    End Sub

    ''' <summary>
    ''' Creates, fills and adds a row in one call and returns it. For example, AddCategoryRow(5,
    ''' ...) followed by FindByPrimaryKey(5) returns the same row.
    ''' </summary>
    Public Function AddCategoryRow(ByVal CategoryID As Int32, ByVal Acronym As String, ByVal CategoryTypeID As Int32, ByVal Description As String, ByVal Name As String, ByVal ParentID As Int32, ByVal Sequence As Int32) As CategoryRow
        Dim rowCategoryRow As CategoryRow = CType(Me.NewRow, CategoryRow)
        ' ItemArray assigns by position, so the argument order must match the InitClass column
        ' order. A Nothing string argument keeps that column's default.
        rowCategoryRow.ItemArray = New Object() {CategoryID, Acronym, CategoryTypeID, Description, Name, ParentID, Sequence}
        Me.Rows.Add(rowCategoryRow)
        Return rowCategoryRow
    End Function
End Class
End Namespace
