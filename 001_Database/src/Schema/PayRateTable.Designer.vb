Option Explicit On 

Namespace Schema
    <System.Diagnostics.DebuggerStepThrough()> _
    Public Class PayRateTable
        Inherits System.Data.DataTable
        Implements System.Collections.IEnumerable

        Private m_PayRateIDColumn As System.Data.DataColumn
        Private m_NameColumn As System.Data.DataColumn

        Friend Sub New()
            MyBase.New("PayRateTable")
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

        Default Public ReadOnly Property Item(ByVal index As Integer) As PayRateRow
            Get
                Return CType(Me.Rows(index), PayRateRow)
            End Get
        End Property

#Region "Strongly Typed Column Properties"

        Friend ReadOnly Property PayRateIDColumn() As System.Data.DataColumn
            Get
                Return Me.m_PayRateIDColumn
            End Get
        End Property

        Friend ReadOnly Property NameColumn() As System.Data.DataColumn
            Get
                Return Me.m_NameColumn
            End Get
        End Property

#End Region

        Public Sub AddPayRateRow(ByVal row As PayRateRow)
            Me.Rows.Add(row)
        End Sub

        Public Function FindByPrimaryKey(ByVal PayRateID As Integer) As PayRateRow
            Return CType(Me.Rows.Find(New Object() {PayRateID}), PayRateRow)
        End Function

        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator()
        End Function

        Public Overrides Function Clone() As System.Data.DataTable
            Dim cln As PayRateTable = CType(MyBase.Clone, PayRateTable)
            cln.InitVars()
            Return cln
        End Function

        Protected Overrides Function CreateInstance() As System.Data.DataTable
            Return New PayRateTable()
        End Function

        Friend Sub InitVars()
            Me.m_PayRateIDColumn = MyBase.Columns("PayRateID")
            Me.m_NameColumn = MyBase.Columns("Name")
        End Sub

        Private Sub InitClass()
            Me.m_PayRateIDColumn = New System.Data.DataColumn("PayRateID", GetType(Integer), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.m_PayRateIDColumn)
            Me.m_PayRateIDColumn.AllowDBNull = True
            Me.m_PayRateIDColumn.Caption = "Pay Rate"
            Me.m_PayRateIDColumn.DefaultValue = 0
            Me.PrimaryKey = New System.Data.DataColumn() {Me.m_PayRateIDColumn}

            Me.m_NameColumn = New System.Data.DataColumn("Name", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.m_NameColumn)
            Me.m_NameColumn.AllowDBNull = True
            Me.m_NameColumn.Caption = "Name"
            Me.m_NameColumn.DefaultValue = String.Empty
        End Sub

        Public Function NewPayRateRow() As PayRateRow
            Return CType(Me.NewRow, PayRateRow)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As System.Data.DataRowBuilder) As System.Data.DataRow
            Return New PayRateRow(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            Return GetType(PayRateRow)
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

        Public Sub RemovePayRateRow(ByVal row As PayRateRow)
            Me.Rows.Remove(row)
        End Sub

        Public Function AddPayRateRow(ByVal PayRateID As Integer, ByVal Name As String) As PayRateRow
            Dim rowPayRateRow As PayRateRow = CType(Me.NewRow, PayRateRow)
            rowPayRateRow.ItemArray = New Object() {PayRateID, Name}
            Me.Rows.Add(rowPayRateRow)
            Return rowPayRateRow
        End Function
    End Class

End Namespace
