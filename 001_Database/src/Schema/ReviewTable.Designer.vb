Option Explicit On 

Namespace Schema
    <System.Diagnostics.DebuggerStepThrough()> _
    Public Class ReviewTable
        Inherits System.Data.DataTable
        Implements System.Collections.IEnumerable

        Private m_ReviewIDColumn As System.Data.DataColumn
        Private m_CommentsColumn As System.Data.DataColumn
        Private m_DateStampColumn As System.Data.DataColumn
        Private m_EmployeeIDColumn As System.Data.DataColumn
        Private m_IsCompletedColumn As System.Data.DataColumn
        Private m_NameColumn As System.Data.DataColumn
        Private m_ReviewDateColumn As System.Data.DataColumn
        Private m_ReviewTypeIDColumn As System.Data.DataColumn
        Private m_ScoreColumn As System.Data.DataColumn

        Friend Sub New()
            MyBase.New("ReviewTable")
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

        Default Public ReadOnly Property Item(ByVal index As Integer) As ReviewRow
            Get
                Return CType(Me.Rows(index), ReviewRow)
            End Get
        End Property

#Region "Strongly Typed Column Properties"

        Friend ReadOnly Property ReviewIDColumn() As System.Data.DataColumn
            Get
                Return Me.m_ReviewIDColumn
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

        Friend ReadOnly Property EmployeeIDColumn() As System.Data.DataColumn
            Get
                Return Me.m_EmployeeIDColumn
            End Get
        End Property

        Friend ReadOnly Property IsCompletedColumn() As System.Data.DataColumn
            Get
                Return Me.m_IsCompletedColumn
            End Get
        End Property

        Friend ReadOnly Property NameColumn() As System.Data.DataColumn
            Get
                Return Me.m_NameColumn
            End Get
        End Property

        Friend ReadOnly Property ReviewDateColumn() As System.Data.DataColumn
            Get
                Return Me.m_ReviewDateColumn
            End Get
        End Property

        Friend ReadOnly Property ReviewTypeIDColumn() As System.Data.DataColumn
            Get
                Return Me.m_ReviewTypeIDColumn
            End Get
        End Property

        Friend ReadOnly Property ScoreColumn() As System.Data.DataColumn
            Get
                Return Me.m_ScoreColumn
            End Get
        End Property

#End Region

        Public Sub AddReviewRow(ByVal row As ReviewRow)
            Me.Rows.Add(row)
        End Sub

        Public Function FindByPrimaryKey(ByVal ReviewID As Integer) As ReviewRow
            Return CType(Me.Rows.Find(New Object() {ReviewID}), ReviewRow)
        End Function

        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator()
        End Function

        Public Overrides Function Clone() As System.Data.DataTable
            Dim cln As ReviewTable = CType(MyBase.Clone, ReviewTable)
            cln.InitVars()
            Return cln
        End Function

        Protected Overrides Function CreateInstance() As System.Data.DataTable
            Return New ReviewTable()
        End Function

        Friend Sub InitVars()
            Me.m_ReviewIDColumn = MyBase.Columns("ReviewID")
            Me.m_CommentsColumn = MyBase.Columns("Comments")
            Me.m_DateStampColumn = MyBase.Columns("DateStamp")
            Me.m_EmployeeIDColumn = MyBase.Columns("EmployeeID")
            Me.m_IsCompletedColumn = MyBase.Columns("IsCompleted")
            Me.m_NameColumn = MyBase.Columns("Name")
            Me.m_ReviewDateColumn = MyBase.Columns("ReviewDate")
            Me.m_ReviewTypeIDColumn = MyBase.Columns("ReviewTypeID")
            Me.m_ScoreColumn = MyBase.Columns("Score")
        End Sub

        Private Sub InitClass()
            Me.m_ReviewIDColumn = New System.Data.DataColumn("ReviewID", GetType(Integer), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.m_ReviewIDColumn)
            Me.m_ReviewIDColumn.AllowDBNull = True
            Me.m_ReviewIDColumn.Caption = "Review"
            Me.m_ReviewIDColumn.DefaultValue = 0
            Me.PrimaryKey = New System.Data.DataColumn() {Me.m_ReviewIDColumn}

            Me.m_CommentsColumn = New System.Data.DataColumn("Comments", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.m_CommentsColumn)
            Me.m_CommentsColumn.AllowDBNull = True
            Me.m_CommentsColumn.Caption = "Comments"
            Me.m_CommentsColumn.DefaultValue = String.Empty

            Me.m_DateStampColumn = New System.Data.DataColumn("DateStamp", GetType(System.DateTime), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.m_DateStampColumn)
            Me.m_DateStampColumn.AllowDBNull = True
            Me.m_DateStampColumn.Caption = "Date Stamp"
            Me.m_DateStampColumn.DefaultValue = System.DateTime.Now

            Me.m_EmployeeIDColumn = New System.Data.DataColumn("EmployeeID", GetType(Integer), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.m_EmployeeIDColumn)
            Me.m_EmployeeIDColumn.AllowDBNull = True
            Me.m_EmployeeIDColumn.Caption = "Employee"
            Me.m_EmployeeIDColumn.DefaultValue = 0

            Me.m_IsCompletedColumn = New System.Data.DataColumn("IsCompleted", GetType(Boolean), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.m_IsCompletedColumn)
            Me.m_IsCompletedColumn.AllowDBNull = True
            Me.m_IsCompletedColumn.Caption = "Is Completed"
            Me.m_IsCompletedColumn.DefaultValue = Boolean.FalseString

            Me.m_NameColumn = New System.Data.DataColumn("Name", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.m_NameColumn)
            Me.m_NameColumn.AllowDBNull = True
            Me.m_NameColumn.Caption = "Name"
            Me.m_NameColumn.DefaultValue = String.Empty

            Me.m_ReviewDateColumn = New System.Data.DataColumn("ReviewDate", GetType(System.DateTime), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.m_ReviewDateColumn)
            Me.m_ReviewDateColumn.AllowDBNull = True
            Me.m_ReviewDateColumn.Caption = "Review Date"
            Me.m_ReviewDateColumn.DefaultValue = System.DateTime.Now

            Me.m_ReviewTypeIDColumn = New System.Data.DataColumn("ReviewTypeID", GetType(Integer), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.m_ReviewTypeIDColumn)
            Me.m_ReviewTypeIDColumn.AllowDBNull = True
            Me.m_ReviewTypeIDColumn.Caption = "Review Type"
            Me.m_ReviewTypeIDColumn.DefaultValue = 0

            Me.m_ScoreColumn = New System.Data.DataColumn("Score", GetType(Integer), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.m_ScoreColumn)
            Me.m_ScoreColumn.AllowDBNull = True
            Me.m_ScoreColumn.Caption = "Score"
            Me.m_ScoreColumn.DefaultValue = 0
        End Sub

        Public Function NewReviewRow() As ReviewRow
            Me.m_DateStampColumn.DefaultValue = System.DateTime.Now
            Return CType(Me.NewRow, ReviewRow)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As System.Data.DataRowBuilder) As System.Data.DataRow
            Return New ReviewRow(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            Return GetType(ReviewRow)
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

        Public Sub RemoveReviewRow(ByVal row As ReviewRow)
            Me.Rows.Remove(row)
        End Sub

        Public Function AddReviewRow(ByVal ReviewID As Integer, ByVal Comments As String, ByVal DateStamp As Date, ByVal EmployeeID As Integer, ByVal IsCompleted As Boolean, ByVal Name As String, ByVal ReviewDate As Date, ByVal ReviewTypeID As Integer, ByVal Score As Integer) As ReviewRow
            Dim rowReviewRow As ReviewRow = CType(Me.NewRow, ReviewRow)
            rowReviewRow.ItemArray = New Object() {ReviewID, Comments, DateStamp, EmployeeID, IsCompleted, Name, ReviewDate, ReviewTypeID, Score}
            Me.Rows.Add(rowReviewRow)
            Return rowReviewRow
        End Function
    End Class

End Namespace
