Option Explicit On 

Namespace Schema
    <System.Diagnostics.DebuggerStepThrough()> _
    Public Class PositionTable
        Inherits System.Data.DataTable
        Implements System.Collections.IEnumerable

        Private m_PositionIDColumn As System.Data.DataColumn
        Private m_BaseSalaryColumn As System.Data.DataColumn
        Private m_DateStampColumn As System.Data.DataColumn
        Private m_DescriptionColumn As System.Data.DataColumn
        Private m_GradeColumn As System.Data.DataColumn
        Private m_NameColumn As System.Data.DataColumn
        Private m_PointsColumn As System.Data.DataColumn

        Friend Sub New()
            MyBase.New("PositionTable")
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

        Default Public ReadOnly Property Item(ByVal index As Integer) As PositionRow
            Get
                Return CType(Me.Rows(index), PositionRow)
            End Get
        End Property

#Region "Strongly Typed Column Properties"

        Friend ReadOnly Property PositionIDColumn() As System.Data.DataColumn
            Get
                Return Me.m_PositionIDColumn
            End Get
        End Property

        Friend ReadOnly Property BaseSalaryColumn() As System.Data.DataColumn
            Get
                Return Me.m_BaseSalaryColumn
            End Get
        End Property

        Friend ReadOnly Property DateStampColumn() As System.Data.DataColumn
            Get
                Return Me.m_DateStampColumn
            End Get
        End Property

        Friend ReadOnly Property DescriptionColumn() As System.Data.DataColumn
            Get
                Return Me.m_DescriptionColumn
            End Get
        End Property

        Friend ReadOnly Property GradeColumn() As System.Data.DataColumn
            Get
                Return Me.m_GradeColumn
            End Get
        End Property

        Friend ReadOnly Property NameColumn() As System.Data.DataColumn
            Get
                Return Me.m_NameColumn
            End Get
        End Property

        Friend ReadOnly Property PointsColumn() As System.Data.DataColumn
            Get
                Return Me.m_PointsColumn
            End Get
        End Property

#End Region

        Public Sub AddPositionRow(ByVal row As PositionRow)
            Me.Rows.Add(row)
        End Sub

        Public Function FindByPrimaryKey(ByVal PositionID As Integer) As PositionRow
            Return CType(Me.Rows.Find(New Object() {PositionID}), PositionRow)
        End Function

        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator()
        End Function

        Public Overrides Function Clone() As System.Data.DataTable
            Dim cln As PositionTable = CType(MyBase.Clone, PositionTable)
            cln.InitVars()
            Return cln
        End Function

        Protected Overrides Function CreateInstance() As System.Data.DataTable
            Return New PositionTable()
        End Function

        Friend Sub InitVars()
            Me.m_PositionIDColumn = MyBase.Columns("PositionID")
            Me.m_BaseSalaryColumn = MyBase.Columns("BaseSalary")
            Me.m_DateStampColumn = MyBase.Columns("DateStamp")
            Me.m_DescriptionColumn = MyBase.Columns("Description")
            Me.m_GradeColumn = MyBase.Columns("Grade")
            Me.m_NameColumn = MyBase.Columns("Name")
            Me.m_PointsColumn = MyBase.Columns("Points")
        End Sub

        Private Sub InitClass()
            Me.m_PositionIDColumn = New System.Data.DataColumn("PositionID", GetType(Integer), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.m_PositionIDColumn)
            Me.m_PositionIDColumn.AllowDBNull = True
            Me.m_PositionIDColumn.Caption = "Position"
            Me.m_PositionIDColumn.DefaultValue = 0
            Me.PrimaryKey = New System.Data.DataColumn() {Me.m_PositionIDColumn}

            Me.m_BaseSalaryColumn = New System.Data.DataColumn("BaseSalary", GetType(Double), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.m_BaseSalaryColumn)
            Me.m_BaseSalaryColumn.AllowDBNull = True
            Me.m_BaseSalaryColumn.Caption = "Base Salary"
            Me.m_BaseSalaryColumn.DefaultValue = 0

            Me.m_DateStampColumn = New System.Data.DataColumn("DateStamp", GetType(System.DateTime), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.m_DateStampColumn)
            Me.m_DateStampColumn.AllowDBNull = True
            Me.m_DateStampColumn.Caption = "Date Stamp"
            Me.m_DateStampColumn.DefaultValue = System.DateTime.Now

            Me.m_DescriptionColumn = New System.Data.DataColumn("Description", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.m_DescriptionColumn)
            Me.m_DescriptionColumn.AllowDBNull = True
            Me.m_DescriptionColumn.Caption = "Description"
            Me.m_DescriptionColumn.DefaultValue = String.Empty

            Me.m_GradeColumn = New System.Data.DataColumn("Grade", GetType(Integer), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.m_GradeColumn)
            Me.m_GradeColumn.AllowDBNull = True
            Me.m_GradeColumn.Caption = "Grade"
            Me.m_GradeColumn.DefaultValue = 0

            Me.m_NameColumn = New System.Data.DataColumn("Name", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.m_NameColumn)
            Me.m_NameColumn.AllowDBNull = True
            Me.m_NameColumn.Caption = "Name"
            Me.m_NameColumn.DefaultValue = String.Empty

            Me.m_PointsColumn = New System.Data.DataColumn("Points", GetType(Integer), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.m_PointsColumn)
            Me.m_PointsColumn.AllowDBNull = True
            Me.m_PointsColumn.Caption = "Points"
            Me.m_PointsColumn.DefaultValue = 0
        End Sub

        Public Function NewPositionRow() As PositionRow
            Me.m_DateStampColumn.DefaultValue = System.DateTime.Now
            Return CType(Me.NewRow, PositionRow)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As System.Data.DataRowBuilder) As System.Data.DataRow
            Return New PositionRow(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            Return GetType(PositionRow)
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

        Public Sub RemovePositionRow(ByVal row As PositionRow)
            Me.Rows.Remove(row)
        End Sub

        Public Function AddPositionRow(ByVal PositionID As Integer, ByVal BaseSalary As Double, ByVal DateStamp As Date, ByVal Description As String, ByVal Grade As Integer, ByVal Name As String, ByVal Points As Integer) As PositionRow
            Dim rowPositionRow As PositionRow = CType(Me.NewRow, PositionRow)
            rowPositionRow.ItemArray = New Object() {PositionID, BaseSalary, DateStamp, Description, Grade, Name, Points}
            Me.Rows.Add(rowPositionRow)
            Return rowPositionRow
        End Function
    End Class

End Namespace
