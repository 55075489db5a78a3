' Defines an in-memory table of document records: eleven columns with captions and defaults,
' DocumentID as the primary key, and rows built as DocumentRow instances. The parameterless
' constructor creates the columns through InitClass and keeps typed handles to them in private
' fields. The copy constructor and Clone do not create columns this way, so InitVars must rebind
' those fields by column name. Rows come from NewDocumentRow or NewRow, both of which route
' through NewRowFromBuilder. Thin wrappers over the Rows collection then add, find by key,
' enumerate or remove them.
Imports Containers.SchemaBase


Namespace Schema
''' <summary>
''' Makes the debugger step over this class's members rather than into them.
''' </summary>
<System.Diagnostics.DebuggerStepThrough()> _
Public Class DocumentTable
    Inherits System.Data.DataTable
    Implements System.Collections.IEnumerable

    ''' <summary>
    ''' Typed handles to this table's columns. InitClass creates them and InitVars re-reads them by
    ''' name; after the copy constructor they stay Nothing until InitVars runs.
    ''' </summary>
    Private m_DocumentIDColumn As System.Data.DataColumn
    Private m_CommentsColumn As System.Data.DataColumn
    Private m_DateStampColumn As System.Data.DataColumn
    Private m_DocumentTypeIDColumn As System.Data.DataColumn
    Private m_EmployeeIDColumn As System.Data.DataColumn
    Private m_ExpirationDateColumn As System.Data.DataColumn
    Private m_FileURLColumn As System.Data.DataColumn
    Private m_IsValidColumn As System.Data.DataColumn
    Private m_IsVoidColumn As System.Data.DataColumn
    Private m_NameColumn As System.Data.DataColumn
    Private m_NumberColumn As System.Data.DataColumn

    Friend Sub New()
        MyBase.New("DocumentTable")
        InitClass()
    End Sub

    ''' <summary>
    ''' Copies table-level settings from an existing table, taking case sensitivity, locale and
    ''' namespace only where they differ from that table's DataSet. It adds no columns and leaves
    ''' the column fields unset, so InitVars has to be called once columns are in place.
    ''' </summary>
    Friend Sub New(ByVal table As System.Data.DataTable)
        MyBase.New(table.TableName)
        If table.CaseSensitive <> table.DataSet.CaseSensitive Then
            Me.CaseSensitive = table.CaseSensitive
        End If
        ' Locales are compared by their culture names, so two distinct objects for the same
        ' culture count as equal and nothing is copied.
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
    ''' Hidden from designer property browsers. This is the size of the Rows collection, which still
    ''' includes rows marked deleted whose changes have not been accepted.
    ''' </summary>
    <System.ComponentModel.Browsable(False)> _
    Public ReadOnly Property Count() As Integer
        Get
            Return Me.Rows.Count
        End Get
    End Property

    ''' <summary>
    ''' Casts the row at a zero-based index. The cast holds because NewRowFromBuilder makes every
    ''' row a DocumentRow, and an index outside 0 to Count - 1 throws from the Rows collection.
    ''' </summary>
    Public Default ReadOnly Property Item(ByVal index As Integer) As DocumentRow
        Get
            Return CType(Me.Rows(index), DocumentRow)
        End Get
    End Property

    Friend ReadOnly Property DocumentIDColumn() As System.Data.DataColumn
        Get
            Return Me.m_DocumentIDColumn
        End Get
    End Property

    Friend ReadOnly Property CommentsColumn() As System.Data.DataColumn
        Get
            Return Me.m_CommentsColumn
        End Get
    End Property

    Friend ReadOnly Property DateStampColumn() As System.Data.DataColumn
        Get
            Return Me.m_DateStampColumn
        End Get
    End Property

    Friend ReadOnly Property DocumentTypeIDColumn() As System.Data.DataColumn
        Get
            Return Me.m_DocumentTypeIDColumn
        End Get
    End Property

    Friend ReadOnly Property EmployeeIDColumn() As System.Data.DataColumn
        Get
            Return Me.m_EmployeeIDColumn
        End Get
    End Property

    Friend ReadOnly Property ExpirationDateColumn() As System.Data.DataColumn
        Get
            Return Me.m_ExpirationDateColumn
        End Get
    End Property

    Friend ReadOnly Property FileURLColumn() As System.Data.DataColumn
        Get
            Return Me.m_FileURLColumn
        End Get
    End Property

    Friend ReadOnly Property IsValidColumn() As System.Data.DataColumn
        Get
            Return Me.m_IsValidColumn
        End Get
    End Property

    Friend ReadOnly Property IsVoidColumn() As System.Data.DataColumn
        Get
            Return Me.m_IsVoidColumn
        End Get
    End Property

    Friend ReadOnly Property NameColumn() As System.Data.DataColumn
        Get
            Return Me.m_NameColumn
        End Get
    End Property

    Friend ReadOnly Property NumberColumn() As System.Data.DataColumn
        Get
            Return Me.m_NumberColumn
        End Get
    End Property


    ''' <summary>
    ''' The row should come from this table's NewDocumentRow and not be attached yet. The Rows
    ''' collection rejects a row already in a table and enforces the DocumentID key on add.
    ''' </summary>
    Public Sub AddDocumentRow(ByVal row As DocumentRow)
        Me.Rows.Add(row)
    End Sub

    ''' <summary>
    ''' Looks up through the DocumentID primary key set in InitClass. For example,
    ''' FindByPrimaryKey(7) gives the row whose DocumentID is 7, or Nothing when none matches.
    ''' </summary>
    Public Function FindByPrimaryKey(ByVal DocumentID As Integer) As DocumentRow
        Return CType(Me.Rows.Find(New Object() {DocumentID}), DocumentRow)
    End Function

    ''' <summary>
    ''' Enumerates the Rows collection, so For Each over the table visits each row as an object that
    ''' callers cast to DocumentRow.
    ''' </summary>
    Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
        Return Me.Rows.GetEnumerator()
    End Function

    Public Overrides Function Clone() As System.Data.DataTable
        ' The base clone builds its new table through CreateInstance, so the copy is a
        ' DocumentTable. InitVars then re-reads the column fields from the copy's own Columns by
        ' name.
        Dim cln As DocumentTable = CType(MyBase.Clone(), DocumentTable)
        cln.InitVars()
        Return cln
    End Function

    ''' <summary>
    ''' The base class calls this whenever it needs a blank table of this type, as in Clone. The
    ''' parameterless constructor gives that table the full column set.
    ''' </summary>
    Protected Overrides Function CreateInstance() As System.Data.DataTable
        Return New DocumentTable()
    End Function

    ''' <summary>
    ''' Lookups are by column name, so a column that is absent under that name leaves its field
    ''' Nothing instead of failing here.
    ''' </summary>
    Friend Sub InitVars()
        Me.m_DocumentIDColumn = MyBase.Columns("DocumentID")
        Me.m_CommentsColumn = MyBase.Columns("Comments")
        Me.m_DateStampColumn = MyBase.Columns("DateStamp")
        Me.m_DocumentTypeIDColumn = MyBase.Columns("DocumentTypeID")
        Me.m_EmployeeIDColumn = MyBase.Columns("EmployeeID")
        Me.m_ExpirationDateColumn = MyBase.Columns("ExpirationDate")
        Me.m_FileURLColumn = MyBase.Columns("FileURL")
        Me.m_IsValidColumn = MyBase.Columns("IsValid")
        Me.m_IsVoidColumn = MyBase.Columns("IsVoid")
        Me.m_NameColumn = MyBase.Columns("Name")
        Me.m_NumberColumn = MyBase.Columns("Number")
    End Sub

    ''' <summary>
    ''' Creates the columns in the order that the value-list AddDocumentRow relies on. Every column
    ''' is declared nullable and gets a default that NewRow copies into each new row.
    ''' </summary>
    Private Sub InitClass()
        Me.m_DocumentIDColumn = New System.Data.DataColumn("DocumentID", GetType(System.Int32), Nothing, System.Data.MappingType.Element)
        MyBase.Columns.Add(Me.m_DocumentIDColumn)
        Me.m_DocumentIDColumn.AllowDBNull = True
        Me.m_DocumentIDColumn.Caption = "Document"
        Me.m_DocumentIDColumn.DefaultValue = 0
        ' Setting the primary key makes DocumentID unique and non-nullable, overriding the
        ' AllowDBNull set above. Because the default is 0, a second added row still at that
        ' default violates the key and is rejected.
        Me.PrimaryKey = New System.Data.DataColumn() {Me.m_DocumentIDColumn}

        Me.m_CommentsColumn = New System.Data.DataColumn("Comments", GetType(System.String), Nothing, System.Data.MappingType.Element)
        MyBase.Columns.Add(Me.m_CommentsColumn)
        Me.m_CommentsColumn.AllowDBNull = True
        Me.m_CommentsColumn.Caption = "Comments"
        Me.m_CommentsColumn.DefaultValue = String.Empty

        Me.m_DateStampColumn = New System.Data.DataColumn("DateStamp", GetType(System.DateTime), Nothing, System.Data.MappingType.Element)
        MyBase.Columns.Add(Me.m_DateStampColumn)
        Me.m_DateStampColumn.AllowDBNull = True
        Me.m_DateStampColumn.Caption = "Date Stamp"
        ' NewDocumentRow reads DateTime.Now again, so a row defaults to its own creation time.
        Me.m_DateStampColumn.DefaultValue = System.DateTime.Now

        Me.m_DocumentTypeIDColumn = New System.Data.DataColumn("DocumentTypeID", GetType(System.Int32), Nothing, System.Data.MappingType.Element)
        MyBase.Columns.Add(Me.m_DocumentTypeIDColumn)
        Me.m_DocumentTypeIDColumn.AllowDBNull = True
        Me.m_DocumentTypeIDColumn.Caption = "Document Type"
        Me.m_DocumentTypeIDColumn.DefaultValue = 0

        Me.m_EmployeeIDColumn = New System.Data.DataColumn("EmployeeID", GetType(System.Int32), Nothing, System.Data.MappingType.Element)
        MyBase.Columns.Add(Me.m_EmployeeIDColumn)
        Me.m_EmployeeIDColumn.AllowDBNull = True
        Me.m_EmployeeIDColumn.Caption = "Employee"
        Me.m_EmployeeIDColumn.DefaultValue = 0

        Me.m_ExpirationDateColumn = New System.Data.DataColumn("ExpirationDate", GetType(System.DateTime), Nothing, System.Data.MappingType.Element)
        MyBase.Columns.Add(Me.m_ExpirationDateColumn)
        Me.m_ExpirationDateColumn.AllowDBNull = True
        Me.m_ExpirationDateColumn.Caption = "Expiration Date"
        ' Nothing refreshes this default afterwards, so every new row's ExpirationDate defaults to
        ' the moment InitClass ran, not the row's own creation time.
        Me.m_ExpirationDateColumn.DefaultValue = System.DateTime.Now

        Me.m_FileURLColumn = New System.Data.DataColumn("FileURL", GetType(System.String), Nothing, System.Data.MappingType.Element)
        MyBase.Columns.Add(Me.m_FileURLColumn)
        Me.m_FileURLColumn.AllowDBNull = True
        Me.m_FileURLColumn.Caption = "File U R L"
        Me.m_FileURLColumn.DefaultValue = String.Empty

        Me.m_IsValidColumn = New System.Data.DataColumn("IsValid", GetType(System.Boolean), Nothing, System.Data.MappingType.Element)
        MyBase.Columns.Add(Me.m_IsValidColumn)
        Me.m_IsValidColumn.AllowDBNull = True
        Me.m_IsValidColumn.Caption = "Is Valid"
        Me.m_IsValidColumn.DefaultValue = Boolean.FalseString

        Me.m_IsVoidColumn = New System.Data.DataColumn("IsVoid", GetType(System.Boolean), Nothing, System.Data.MappingType.Element)
        MyBase.Columns.Add(Me.m_IsVoidColumn)
        Me.m_IsVoidColumn.AllowDBNull = True
        Me.m_IsVoidColumn.Caption = "Is Void"
        Me.m_IsVoidColumn.DefaultValue = Boolean.FalseString

        Me.m_NameColumn = New System.Data.DataColumn("Name", GetType(System.String), Nothing, System.Data.MappingType.Element)
        MyBase.Columns.Add(Me.m_NameColumn)
        Me.m_NameColumn.AllowDBNull = True
        Me.m_NameColumn.Caption = "Name"
        Me.m_NameColumn.DefaultValue = String.Empty

        Me.m_NumberColumn = New System.Data.DataColumn("Number", GetType(System.String), Nothing, System.Data.MappingType.Element)
        MyBase.Columns.Add(Me.m_NumberColumn)
        Me.m_NumberColumn.AllowDBNull = True
        Me.m_NumberColumn.Caption = "Number"
        Me.m_NumberColumn.DefaultValue = String.Empty
    End Sub

    Public Function NewDocumentRow() As DocumentRow
        ' The default keeps this value afterwards. Rows made by calling NewRow directly, as the
        ' value-list AddDocumentRow does, therefore start with the time of the last NewDocumentRow
        ' call or of InitClass, though that overload then overwrites it.
        Me.m_DateStampColumn.DefaultValue = System.DateTime.Now
        Return CType(Me.NewRow(), DocumentRow)
    End Function

    ''' <summary>
    ''' The base NewRow calls this for each new row, which is why every cast to DocumentRow in this
    ''' class succeeds.
    ''' </summary>
    Protected Overrides Function NewRowFromBuilder(ByVal builder As System.Data.DataRowBuilder) As System.Data.DataRow
        Return New DocumentRow(builder)
    End Function

    ''' <summary>
    ''' Tells the base table which row type to use when it allocates row arrays.
    ''' </summary>
    Protected Overrides Function GetRowType() As System.Type
        Return GetType(DocumentRow)
    End Function

    ''' <summary>
    ''' These four overrides only forward to the base, so the RowChanged, RowChanging, RowDeleted
    ''' and RowDeleting events are raised unchanged.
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
    ''' Takes the row out of the collection at once instead of marking it deleted, so no deletion
    ''' stays recorded for a later update; a row not in this table makes the call throw.
    ''' </summary>
    Public Sub RemoveDocumentRow(ByVal row As DocumentRow)
        Me.Rows.Remove(row)
    End Sub

    ''' <summary>
    ''' Builds a row from the eleven values, which ItemArray assigns by position in InitClass's
    ''' column order; for example, the third value lands in DateStamp. Every default is overwritten,
    ''' and the add throws when DocumentID repeats an existing key.
    ''' </summary>
    Public Function AddDocumentRow(ByVal DocumentID As Integer, ByVal Comments As String, ByVal DateStamp As Date, ByVal DocumentTypeID As Integer, ByVal EmployeeID As Integer, ByVal ExpirationDate As Date, ByVal FileURL As String, ByVal IsValid As Boolean, ByVal IsVoid As Boolean, ByVal Name As String, ByVal Number As String) As DocumentRow
        Dim rowDocumentRow As DocumentRow = CType(Me.NewRow(), DocumentRow)
        With rowDocumentRow
            .ItemArray = New Object() {DocumentID, Comments, DateStamp, DocumentTypeID, EmployeeID, ExpirationDate, FileURL, IsValid, IsVoid, Name, Number}
        End With
        Me.Rows.Add(rowDocumentRow)
        Return rowDocumentRow
    End Function

End Class
End Namespace
