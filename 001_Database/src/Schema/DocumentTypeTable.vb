' Defines an in-memory lookup table of document types: an integer DocumentTypeID primary key plus
' two string columns, with rows built as DocumentTypeRow instances. The parameterless constructor
' builds the columns in InitClass and caches them in private fields. The copy constructor and
' Clone rely on InitVars to re-read those fields by name. Rows come from NewDocumentTypeRow or
' NewRow through NewRowFromBuilder, then are added, looked up by key, enumerated or removed
' through the Rows collection.
Imports Containers.SchemaBase


Namespace Schema
''' <summary>
''' Makes the debugger step over this class's members rather than into them.
''' </summary>
<System.Diagnostics.DebuggerStepThrough()> _
Public Class DocumentTypeTable
    Inherits System.Data.DataTable
    Implements System.Collections.IEnumerable

    ''' <summary>
    ''' Column handles set by InitClass or InitVars; after the copy constructor they remain Nothing
    ''' until InitVars is called.
    ''' </summary>
    Private m_DocumentTypeIDColumn As System.Data.DataColumn
    Private m_DescriptionColumn As System.Data.DataColumn
    Private m_NameColumn As System.Data.DataColumn

    Friend Sub New()
        MyBase.New("DocumentTypeTable")
        InitClass()
    End Sub

    ''' <summary>
    ''' Copies table settings, taking case sensitivity, locale (compared by culture name) and
    ''' namespace only where they differ from the source table's DataSet. No columns are added here.
    ''' </summary>
    Friend Sub New(ByVal table As System.Data.DataTable)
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
    ''' Zero-based cast of a row, valid because NewRowFromBuilder makes each row a DocumentTypeRow;
    ''' an out-of-range index throws.
    ''' </summary>
    Public Default ReadOnly Property Item(ByVal index As Integer) As DocumentTypeRow
        Get
            Return CType(Me.Rows(index), DocumentTypeRow)
        End Get
    End Property

    Friend ReadOnly Property DocumentTypeIDColumn() As System.Data.DataColumn
        Get
            Return Me.m_DocumentTypeIDColumn
        End Get
    End Property

    Friend ReadOnly Property DescriptionColumn() As System.Data.DataColumn
        Get
            Return Me.m_DescriptionColumn
        End Get
    End Property

    Friend ReadOnly Property NameColumn() As System.Data.DataColumn
        Get
            Return Me.m_NameColumn
        End Get
    End Property


    ''' <summary>
    ''' The row should come from NewDocumentTypeRow on this table; the Rows collection checks the
    ''' DocumentTypeID key when it is added.
    ''' </summary>
    Public Sub AddDocumentTypeRow(ByVal row As DocumentTypeRow)
        Me.Rows.Add(row)
    End Sub

    ''' <summary>
    ''' Finds through the primary key. For example, FindByPrimaryKey(3) returns the row with
    ''' DocumentTypeID 3, or Nothing when it is absent.
    ''' </summary>
    Public Function FindByPrimaryKey(ByVal DocumentTypeID As Integer) As DocumentTypeRow
        Return CType(Me.Rows.Find(New Object() {DocumentTypeID}), DocumentTypeRow)
    End Function

    Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
        Return Me.Rows.GetEnumerator()
    End Function

    ''' <summary>
    ''' CreateInstance makes the base clone a DocumentTypeTable, then InitVars binds its column
    ''' fields to the clone's own columns.
    ''' </summary>
    Public Overrides Function Clone() As System.Data.DataTable
        Dim cln As DocumentTypeTable = CType(MyBase.Clone(), DocumentTypeTable)
        cln.InitVars()
        Return cln
    End Function

    Protected Overrides Function CreateInstance() As System.Data.DataTable
        Return New DocumentTypeTable()
    End Function

    ''' <summary>
    ''' Looks columns up by name, so a missing column leaves its field Nothing.
    ''' </summary>
    Friend Sub InitVars()
        Me.m_DocumentTypeIDColumn = MyBase.Columns("DocumentTypeID")
        Me.m_DescriptionColumn = MyBase.Columns("Description")
        Me.m_NameColumn = MyBase.Columns("Name")
    End Sub

    Private Sub InitClass()
        Me.m_DocumentTypeIDColumn = New System.Data.DataColumn("DocumentTypeID", GetType(System.Int32), Nothing, System.Data.MappingType.Element)
        MyBase.Columns.Add(Me.m_DocumentTypeIDColumn)
        Me.m_DocumentTypeIDColumn.AllowDBNull = True
        Me.m_DocumentTypeIDColumn.Caption = "Document Type"
        Me.m_DocumentTypeIDColumn.DefaultValue = 0
        ' The primary key makes DocumentTypeID unique and non-nullable despite AllowDBNull above,
        ' so two rows left at the default 0 cannot both be added.
        Me.PrimaryKey = New System.Data.DataColumn() {Me.m_DocumentTypeIDColumn}

        Me.m_DescriptionColumn = New System.Data.DataColumn("Description", GetType(System.String), Nothing, System.Data.MappingType.Element)
        MyBase.Columns.Add(Me.m_DescriptionColumn)
        Me.m_DescriptionColumn.AllowDBNull = True
        Me.m_DescriptionColumn.Caption = "Description"
        Me.m_DescriptionColumn.DefaultValue = String.Empty

        Me.m_NameColumn = New System.Data.DataColumn("Name", GetType(System.String), Nothing, System.Data.MappingType.Element)
        MyBase.Columns.Add(Me.m_NameColumn)
        Me.m_NameColumn.AllowDBNull = True
        Me.m_NameColumn.Caption = "Name"
        Me.m_NameColumn.DefaultValue = String.Empty

    End Sub

    ''' <summary>
    ''' No default is refreshed here, so each row simply takes the defaults from InitClass: 0 and
    ''' two empty strings.
    ''' </summary>
    Public Function NewDocumentTypeRow() As DocumentTypeRow
        Return CType(Me.NewRow(), DocumentTypeRow)
    End Function

    ''' <summary>
    ''' Called by the base NewRow, so every row in this table is a DocumentTypeRow.
    ''' </summary>
    Protected Overrides Function NewRowFromBuilder(ByVal builder As System.Data.DataRowBuilder) As System.Data.DataRow
        Return New DocumentTypeRow(builder)
    End Function

    Protected Overrides Function GetRowType() As System.Type
        Return GetType(DocumentTypeRow)
    End Function

    ''' <summary>
    ''' The row event overrides only pass through to the base, leaving event raising unchanged.
    ''' </summary>
    Protected Overrides Sub OnRowChanged(ByVal e As System.Data.DataRowChangeEventArgs)
        MyBase.OnRowChanged(e)
    End Sub

    Protected Overrides Sub OnRowChanging(ByVal e As System.Data.DataRowChangeEventArgs)
        MyBase.OnRowChanging(e)
    End Sub

    Protected Overrides Sub OnRowDeleted(ByVal e As System.Data.DataRowChangeEventArgs)
        MyBase.OnRowDeleted(e)
    End Sub

    Protected Overrides Sub OnRowDeleting(ByVal e As System.Data.DataRowChangeEventArgs)
        MyBase.OnRowDeleting(e)
    End Sub

    ''' <summary>
    ''' Takes the row out of the collection immediately rather than marking it deleted.
    ''' </summary>
    Public Sub RemoveDocumentTypeRow(ByVal row As DocumentTypeRow)
        Me.Rows.Remove(row)
    End Sub

    ''' <summary>
    ''' Values go into ItemArray by position and must follow InitClass's order: ID, then
    ''' Description, then Name. A DocumentTypeID already present makes the add throw.
    ''' </summary>
    Public Function AddDocumentTypeRow(ByVal DocumentTypeID As Integer, ByVal Description As String, ByVal Name As String) As DocumentTypeRow
        Dim rowDocumentTypeRow As DocumentTypeRow = CType(Me.NewRow(), DocumentTypeRow)
        With rowDocumentTypeRow
            .ItemArray = New Object() {DocumentTypeID, Description, Name}
        End With

        Me.Rows.Add(rowDocumentTypeRow)
        Return rowDocumentTypeRow
    End Function

End Class
End Namespace
