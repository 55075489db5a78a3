Option Explicit On 

Namespace Schema
    <System.Diagnostics.DebuggerStepThrough()> _
    Public Class PhotoTable
        Inherits System.Data.DataTable
        Implements System.Collections.IEnumerable

        Private m_PhotoIDColumn As System.Data.DataColumn
        Private m_EmployeeIDColumn As System.Data.DataColumn
        Private m_FileURLColumn As System.Data.DataColumn

        Friend Sub New()
            MyBase.New("PhotoTable")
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

        Default Public ReadOnly Property Item(ByVal index As Integer) As PhotoRow
            Get
                Return CType(Me.Rows(index), PhotoRow)
            End Get
        End Property

#Region "Strongly Typed Column Properties"

        Friend ReadOnly Property PhotoIDColumn() As System.Data.DataColumn
            Get
                Return Me.m_PhotoIDColumn
            End Get
        End Property

        Friend ReadOnly Property EmployeeIDColumn() As System.Data.DataColumn
            Get
                Return Me.m_EmployeeIDColumn
            End Get
        End Property

        Friend ReadOnly Property FileURLColumn() As System.Data.DataColumn
            Get
                Return Me.m_FileURLColumn
            End Get
        End Property

#End Region

        Public Sub AddPhotoRow(ByVal row As PhotoRow)
            Me.Rows.Add(row)
        End Sub

        Public Function FindByPrimaryKey(ByVal PhotoID As Integer) As PhotoRow
            Return CType(Me.Rows.Find(New Object() {PhotoID}), PhotoRow)
        End Function

        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator()
        End Function

        Public Overrides Function Clone() As System.Data.DataTable
            Dim cln As PhotoTable = CType(MyBase.Clone, PhotoTable)
            cln.InitVars()
            Return cln
        End Function

        Protected Overrides Function CreateInstance() As System.Data.DataTable
            Return New PhotoTable()
        End Function

        Friend Sub InitVars()
            Me.m_PhotoIDColumn = MyBase.Columns("PhotoID")
            Me.m_EmployeeIDColumn = MyBase.Columns("EmployeeID")
            Me.m_FileURLColumn = MyBase.Columns("FileURL")
        End Sub

        Private Sub InitClass()
            Me.m_PhotoIDColumn = New System.Data.DataColumn("PhotoID", GetType(Integer), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.m_PhotoIDColumn)
            Me.m_PhotoIDColumn.AllowDBNull = True
            Me.m_PhotoIDColumn.Caption = "Photo"
            Me.m_PhotoIDColumn.DefaultValue = 0
            Me.PrimaryKey = New System.Data.DataColumn() {Me.m_PhotoIDColumn}

            Me.m_EmployeeIDColumn = New System.Data.DataColumn("EmployeeID", GetType(Integer), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.m_EmployeeIDColumn)
            Me.m_EmployeeIDColumn.AllowDBNull = True
            Me.m_EmployeeIDColumn.Caption = "Employee"
            Me.m_EmployeeIDColumn.DefaultValue = 0

            Me.m_FileURLColumn = New System.Data.DataColumn("FileURL", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.m_FileURLColumn)
            Me.m_FileURLColumn.AllowDBNull = True
            Me.m_FileURLColumn.Caption = "File U R L"
            Me.m_FileURLColumn.DefaultValue = String.Empty
        End Sub

        Public Function NewPhotoRow() As PhotoRow
            Return CType(Me.NewRow, PhotoRow)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As System.Data.DataRowBuilder) As System.Data.DataRow
            Return New PhotoRow(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            Return GetType(PhotoRow)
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

        Public Sub RemovePhotoRow(ByVal row As PhotoRow)
            Me.Rows.Remove(row)
        End Sub

        Public Function AddPhotoRow(ByVal PhotoID As Integer, ByVal EmployeeID As Integer, ByVal FileURL As String) As PhotoRow
            Dim rowPhotoRow As PhotoRow = CType(Me.NewRow, PhotoRow)
            rowPhotoRow.ItemArray = New Object() {PhotoID, EmployeeID, FileURL}
            Me.Rows.Add(rowPhotoRow)
            Return rowPhotoRow
        End Function
    End Class

End Namespace
