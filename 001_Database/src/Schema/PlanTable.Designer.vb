Option Explicit On 

Namespace Schema
    <System.Diagnostics.DebuggerStepThrough()> _
    Public Class PlanTable
        Inherits System.Data.DataTable
        Implements System.Collections.IEnumerable

        Private m_PlanIDColumn As System.Data.DataColumn
        Private m_NameColumn As System.Data.DataColumn

        Friend Sub New()
            MyBase.New("PlanTable")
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

        Default Public ReadOnly Property Item(ByVal index As Integer) As PlanRow
            Get
                Return CType(Me.Rows(index), PlanRow)
            End Get
        End Property

#Region "Strongly Typed Column Properties"

        Friend ReadOnly Property PlanIDColumn() As System.Data.DataColumn
            Get
                Return Me.m_PlanIDColumn
            End Get
        End Property

        Friend ReadOnly Property NameColumn() As System.Data.DataColumn
            Get
                Return Me.m_NameColumn
            End Get
        End Property

#End Region

        Public Sub AddPlanRow(ByVal row As PlanRow)
            Me.Rows.Add(row)
        End Sub

        Public Function FindByPrimaryKey(ByVal PlanID As Integer) As PlanRow
            Return CType(Me.Rows.Find(New Object() {PlanID}), PlanRow)
        End Function

        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator()
        End Function

        Public Overrides Function Clone() As System.Data.DataTable
            Dim cln As PlanTable = CType(MyBase.Clone, PlanTable)
            cln.InitVars()
            Return cln
        End Function

        Protected Overrides Function CreateInstance() As System.Data.DataTable
            Return New PlanTable()
        End Function

        Friend Sub InitVars()
            Me.m_PlanIDColumn = MyBase.Columns("PlanID")
            Me.m_NameColumn = MyBase.Columns("Name")
        End Sub

        Private Sub InitClass()
            Me.m_PlanIDColumn = New System.Data.DataColumn("PlanID", GetType(Integer), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.m_PlanIDColumn)
            Me.m_PlanIDColumn.AllowDBNull = True
            Me.m_PlanIDColumn.Caption = "Plan"
            Me.m_PlanIDColumn.DefaultValue = 0
            Me.PrimaryKey = New System.Data.DataColumn() {Me.m_PlanIDColumn}

            Me.m_NameColumn = New System.Data.DataColumn("Name", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.m_NameColumn)
            Me.m_NameColumn.AllowDBNull = True
            Me.m_NameColumn.Caption = "Name"
            Me.m_NameColumn.DefaultValue = String.Empty
        End Sub

        Public Function NewPlanRow() As PlanRow
            Return CType(Me.NewRow, PlanRow)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As System.Data.DataRowBuilder) As System.Data.DataRow
            Return New PlanRow(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            Return GetType(PlanRow)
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

        Public Sub RemovePlanRow(ByVal row As PlanRow)
            Me.Rows.Remove(row)
        End Sub

        Public Function AddPlanRow(ByVal PlanID As Integer, ByVal Name As String) As PlanRow
            Dim rowPlanRow As PlanRow = CType(Me.NewRow, PlanRow)
            rowPlanRow.ItemArray = New Object() {PlanID, Name}
            Me.Rows.Add(rowPlanRow)
            Return rowPlanRow
        End Function
    End Class

End Namespace
