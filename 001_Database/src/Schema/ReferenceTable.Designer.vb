Option Explicit On 

Namespace Schema
    <System.Diagnostics.DebuggerStepThrough()> _
    Public Class ReferenceTable
        Inherits System.Data.DataTable
        Implements System.Collections.IEnumerable

        Private m_ReferenceIDColumn As System.Data.DataColumn
        Private m_NameColumn As System.Data.DataColumn
        Private m_NotesColumn As System.Data.DataColumn

        Friend Sub New()
            MyBase.New("ReferenceTable")
            Me.InitClass()
        End Sub

        Friend Sub New(ByVal table As System.Data.DataTable)
            MyBase.New(table.TableName)
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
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

        Default Public ReadOnly Property Item(ByVal index As Integer) As ReferenceRow
            Get
                Return CType(Me.Rows(index), ReferenceRow)
            End Get
        End Property

#Region "Strongly Typed Column Properties"

        Friend ReadOnly Property ReferenceIDColumn() As System.Data.DataColumn
            Get
                Return Me.m_ReferenceIDColumn
            End Get
        End Property

        Friend ReadOnly Property NameColumn() As System.Data.DataColumn
            Get
                Return Me.m_NameColumn
            End Get
        End Property

        Friend ReadOnly Property NotesColumn() As System.Data.DataColumn
            Get
                Return Me.m_NotesColumn
            End Get
        End Property

#End Region

        Public Sub AddReferenceRow(ByVal row As ReferenceRow)
            Me.Rows.Add(row)
        End Sub

        Public Function FindByPrimaryKey(ByVal ReferenceID As Integer) As ReferenceRow
            Return CType(Me.Rows.Find(New Object() {ReferenceID}), ReferenceRow)
        End Function

        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator()
        End Function

        Public Overrides Function Clone() As System.Data.DataTable
            Dim cln As ReferenceTable = CType(MyBase.Clone, ReferenceTable)
            cln.InitVars()
            Return cln
        End Function

        Protected Overrides Function CreateInstance() As System.Data.DataTable
            Return New ReferenceTable()
        End Function

        Friend Sub InitVars()
            Me.m_ReferenceIDColumn = MyBase.Columns("ReferenceID")
            Me.m_NameColumn = MyBase.Columns("Name")
            Me.m_NotesColumn = MyBase.Columns("Notes")
        End Sub

        Private Sub InitClass()
            Me.m_ReferenceIDColumn = New System.Data.DataColumn("ReferenceID", GetType(Integer), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.m_ReferenceIDColumn)
            Me.m_ReferenceIDColumn.AllowDBNull = True
            Me.m_ReferenceIDColumn.Caption = "Reference"
            Me.m_ReferenceIDColumn.DefaultValue = 0
            Me.PrimaryKey = New System.Data.DataColumn() {Me.m_ReferenceIDColumn}

            Me.m_NameColumn = New System.Data.DataColumn("Name", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.m_NameColumn)
            Me.m_NameColumn.AllowDBNull = True
            Me.m_NameColumn.Caption = "Name"
            Me.m_NameColumn.DefaultValue = String.Empty

            Me.m_NotesColumn = New System.Data.DataColumn("Notes", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.m_NotesColumn)
            Me.m_NotesColumn.AllowDBNull = True
            Me.m_NotesColumn.Caption = "Notes"
            Me.m_NotesColumn.DefaultValue = String.Empty
        End Sub

        Public Function NewReferenceRow() As ReferenceRow
            Return CType(Me.NewRow, ReferenceRow)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As System.Data.DataRowBuilder) As System.Data.DataRow
            Return New ReferenceRow(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            Return GetType(ReferenceRow)
        End Function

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

        Public Sub RemoveReferenceRow(ByVal row As ReferenceRow)
            Me.Rows.Remove(row)
        End Sub

        Public Function AddReferenceRow(ByVal ReferenceID As Integer, ByVal Name As String, ByVal Notes As String) As ReferenceRow
            Dim rowReferenceRow As ReferenceRow = CType(Me.NewRow, ReferenceRow)
            rowReferenceRow.ItemArray = New Object() {ReferenceID, Name, Notes}
            Me.Rows.Add(rowReferenceRow)
            Return rowReferenceRow
        End Function
    End Class

End Namespace
