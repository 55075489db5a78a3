' Typed DataTable for succession records with nine columns keyed on SuccessionID, whose members
' wrap Rows so callers work with SuccessionRow instead of plain DataRow. InitClass defines the
' columns and their defaults. NewRowFromBuilder makes NewRow yield a SuccessionRow, which the
' casts in Item, NewSuccessionRow and AddSuccessionRow depend on. The column fields are shared
' between InitClass, InitVars and the Friend column properties. Only the parameterless constructor
' and Clone set those fields, so a table built from an existing DataTable needs InitVars before
' the properties are used.
Imports System.Xml.XPath
Imports System.Xml.Serialization
Imports System.ComponentModel
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Data.SqlTypes

Namespace Schema

    ''' <summary>
    ''' DebuggerStepThrough makes the debugger step over this class's members instead of into them.
    ''' </summary>
    <DebuggerStepThrough()> _
    Public Class SuccessionTable
        Inherits DataTable
        Implements IEnumerable

        Private m_SuccessionIDColumn As DataColumn
        Private m_DateStampColumn As DataColumn
        Private m_DepartmentIDColumn As DataColumn
        Private m_EligibilityDateColumn As DataColumn
        Private m_EmployeeIDColumn As DataColumn
        Private m_LocationIDColumn As DataColumn
        Private m_PositionIDColumn As DataColumn
        Private m_ProbabilityColumn As DataColumn
        Private m_RiskColumn As DataColumn

        Friend Sub New()
            MyBase.New("SuccessionTable")
            InitClass()
        End Sub 'New

        ''' <summary>
        ''' Takes table-level settings from an existing table but builds no columns, leaving every
        ''' column field Nothing until InitVars. Because it reads table.DataSet, the source must
        ''' belong to a DataSet. CaseSensitive, Locale and Namespace are copied only where the
        ''' source differs from that DataSet; Prefix, MinimumCapacity and DisplayExpression are
        ''' always copied.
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
        End Sub 'New

        ''' <summary>
        ''' Hidden from designer property grids. The value is Rows.Count, which counts rows deleted
        ''' but not yet accepted.
        ''' </summary>
        <Browsable(False)> _
        Public ReadOnly Property Count() As Integer
            Get
                Return MyBase.Rows.Count
            End Get
        End Property 'Count

        ''' <summary>
        ''' Indexes Rows by position; an index outside 0 to Count - 1 throws from Rows.
        ''' </summary>
        Default Public ReadOnly Property Item(ByVal index As Integer) As SuccessionRow
            Get
                Return CType(MyBase.Rows(index), SuccessionRow)
            End Get
        End Property 'Item

        ''' <summary>
        ''' Each of these column properties is Nothing on a table from the copying constructor until
        ''' InitVars runs.
        ''' </summary>
        Friend ReadOnly Property SuccessionIDColumn() As DataColumn
            Get
                Return m_SuccessionIDColumn
            End Get
        End Property 'SuccessionIDColumn

        Friend ReadOnly Property DateStampColumn() As DataColumn
            Get
                Return m_DateStampColumn
            End Get
        End Property 'DateStampColumn

        Friend ReadOnly Property DepartmentIDColumn() As DataColumn
            Get
                Return m_DepartmentIDColumn
            End Get
        End Property 'DepartmentIDColumn

        Friend ReadOnly Property EligibilityDateColumn() As DataColumn
            Get
                Return m_EligibilityDateColumn
            End Get
        End Property 'EligibilityDateColumn

        Friend ReadOnly Property EmployeeIDColumn() As DataColumn
            Get
                Return m_EmployeeIDColumn
            End Get
        End Property 'EmployeeIDColumn

        Friend ReadOnly Property LocationIDColumn() As DataColumn
            Get
                Return m_LocationIDColumn
            End Get
        End Property 'LocationIDColumn

        Friend ReadOnly Property PositionIDColumn() As DataColumn
            Get
                Return m_PositionIDColumn
            End Get
        End Property 'PositionIDColumn

        Friend ReadOnly Property ProbabilityColumn() As DataColumn
            Get
                Return m_ProbabilityColumn
            End Get
        End Property 'ProbabilityColumn

        Friend ReadOnly Property RiskColumn() As DataColumn
            Get
                Return m_RiskColumn
            End Get
        End Property 'RiskColumn

        ''' <summary>
        ''' Rows.Add throws if the row is already in a table or its SuccessionID is already present.
        ''' </summary>
        Public Overloads Sub AddSuccessionRow(ByVal row As SuccessionRow)
            MyBase.Rows.Add(row)
        End Sub 'AddSuccessionRow

        ''' <summary>
        ''' Rows.Find needs a primary key set on the table, and throws without one. It returns
        ''' Nothing when no row has this SuccessionID.
        ''' </summary>
        Public Function FindByPrimaryKey(ByVal SuccessionID As Integer) As SuccessionRow
            Return CType(MyBase.Rows.Find(New Object() {SuccessionID}), SuccessionRow)
        End Function 'FindByPrimaryKey

        Public Overloads Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return MyBase.Rows.GetEnumerator()
        End Function 'GetEnumerator

        ''' <summary>
        ''' The base Clone builds the copy through CreateInstance, copying columns but not rows.
        ''' InitVars then looks up the clone's own columns by name so the fields refer to them.
        ''' </summary>
        Public Overrides Function Clone() As DataTable
            Dim cln As SuccessionTable = CType(MyBase.Clone(), SuccessionTable)
            cln.InitVars()
            Return cln
        End Function 'Clone

        ''' <summary>
        ''' Clone and other base methods that make a new table call this, so they yield a
        ''' SuccessionTable.
        ''' </summary>
        Protected Overrides Function CreateInstance() As DataTable
            Return New SuccessionTable()
        End Function 'CreateInstance

        ''' <summary>
        ''' Any of the nine names that matches no column leaves its field Nothing, so column names
        ''' here must track InitClass.
        ''' </summary>
        Friend Sub InitVars()
            m_SuccessionIDColumn = MyBase.Columns("SuccessionID")
            m_DateStampColumn = MyBase.Columns("DateStamp")
            m_DepartmentIDColumn = MyBase.Columns("DepartmentID")
            m_EligibilityDateColumn = MyBase.Columns("EligibilityDate")
            m_EmployeeIDColumn = MyBase.Columns("EmployeeID")
            m_LocationIDColumn = MyBase.Columns("LocationID")
            m_PositionIDColumn = MyBase.Columns("PositionID")
            m_ProbabilityColumn = MyBase.Columns("Probability")
            m_RiskColumn = MyBase.Columns("Risk")
        End Sub 'InitVars

        Private Sub InitClass()
            m_SuccessionIDColumn = New DataColumn("SuccessionID", GetType(Integer), Nothing, MappingType.Element)
            MyBase.Columns.Add(m_SuccessionIDColumn)
            Me.m_SuccessionIDColumn.AllowDBNull = True
            Me.m_SuccessionIDColumn.Caption = "Succession"
            ' Defaults fill rows made by NewSuccessionRow. The value-list AddSuccessionRow sets
            ' every column, so they never show there.
            Me.m_SuccessionIDColumn.DefaultValue = 0
            ' PrimaryKey adds a unique constraint on SuccessionID and sets its AllowDBNull back to
            ' False. Because the default is 0, adding two rows from NewSuccessionRow whose IDs
            ' were never set makes the second Add throw a ConstraintException.
            Me.PrimaryKey = New DataColumn() {Me.m_SuccessionIDColumn}
            m_DateStampColumn = New DataColumn("DateStamp", GetType(DateTime), Nothing, MappingType.Element)
            MyBase.Columns.Add(m_DateStampColumn)
            Me.m_DateStampColumn.AllowDBNull = True
            Me.m_DateStampColumn.Caption = "Date Stamp"
            ' This default and the EligibilityDate default each read DateTime.Now once, when
            ' InitClass runs.
            Me.m_DateStampColumn.DefaultValue = DateTime.Now
            m_DepartmentIDColumn = New DataColumn("DepartmentID", GetType(Integer), Nothing, MappingType.Element)
            MyBase.Columns.Add(m_DepartmentIDColumn)
            Me.m_DepartmentIDColumn.AllowDBNull = True
            Me.m_DepartmentIDColumn.Caption = "Department"
            Me.m_DepartmentIDColumn.DefaultValue = 0
            m_EligibilityDateColumn = New DataColumn("EligibilityDate", GetType(DateTime), Nothing, MappingType.Element)
            MyBase.Columns.Add(m_EligibilityDateColumn)
            Me.m_EligibilityDateColumn.AllowDBNull = True
            Me.m_EligibilityDateColumn.Caption = "Eligibility Date"
            Me.m_EligibilityDateColumn.DefaultValue = DateTime.Now
            m_EmployeeIDColumn = New DataColumn("EmployeeID", GetType(Integer), Nothing, MappingType.Element)
            MyBase.Columns.Add(m_EmployeeIDColumn)
            Me.m_EmployeeIDColumn.AllowDBNull = True
            Me.m_EmployeeIDColumn.Caption = "Employee"
            Me.m_EmployeeIDColumn.DefaultValue = 0
            m_LocationIDColumn = New DataColumn("LocationID", GetType(Integer), Nothing, MappingType.Element)
            MyBase.Columns.Add(m_LocationIDColumn)
            Me.m_LocationIDColumn.AllowDBNull = True
            Me.m_LocationIDColumn.Caption = "Location"
            Me.m_LocationIDColumn.DefaultValue = 0
            m_PositionIDColumn = New DataColumn("PositionID", GetType(Integer), Nothing, MappingType.Element)
            MyBase.Columns.Add(m_PositionIDColumn)
            Me.m_PositionIDColumn.AllowDBNull = True
            Me.m_PositionIDColumn.Caption = "Position"
            Me.m_PositionIDColumn.DefaultValue = 0
            ' Probability and Risk are plain Integer columns, and nothing in this table limits
            ' their range, so any Integer, negative included, is stored.
            m_ProbabilityColumn = New DataColumn("Probability", GetType(Integer), Nothing, MappingType.Element)
            MyBase.Columns.Add(m_ProbabilityColumn)
            Me.m_ProbabilityColumn.AllowDBNull = True
            Me.m_ProbabilityColumn.Caption = "Probability"
            Me.m_ProbabilityColumn.DefaultValue = 0
            m_RiskColumn = New DataColumn("Risk", GetType(Integer), Nothing, MappingType.Element)
            MyBase.Columns.Add(m_RiskColumn)
            Me.m_RiskColumn.AllowDBNull = True
            Me.m_RiskColumn.Caption = "Risk"
            Me.m_RiskColumn.DefaultValue = 0
        End Sub 'InitClass

        Public Function NewSuccessionRow() As SuccessionRow
            ' Only DateStamp is refreshed before each row. For a table built at 9:00, a row made
            ' at 9:05 gets a DateStamp of 9:05 but an EligibilityDate of 9:00. The refreshed value
            ' also stays as the default for later plain NewRow calls.
            Me.m_DateStampColumn.DefaultValue = DateTime.Now
            Return CType(Me.NewRow(), SuccessionRow)
        End Function 'NewSuccessionRow

        ''' <summary>
        ''' Makes NewRow build a SuccessionRow, which the casts in NewSuccessionRow and
        ''' AddSuccessionRow rely on.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New SuccessionRow(builder)
        End Function 'NewRowFromBuilder

        Protected Overrides Function GetRowType() As Type
            Return GetType(SuccessionRow)
        End Function 'GetRowType

        ''' <summary>
        ''' This override and the three below it only call the base, so the four row events fire
        ''' just as in DataTable.
        ''' </summary>
        Protected Overrides Sub OnRowChanged(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
        End Sub 'OnRowChanged

        Protected Overrides Sub OnRowChanging(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
        End Sub 'OnRowChanging

        Protected Overrides Sub OnRowDeleted(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
        End Sub 'OnRowDeleted

        Protected Overrides Sub OnRowDeleting(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
        End Sub 'OnRowDeleting

        ''' <summary>
        ''' Rows.Remove works like Delete followed by AcceptChanges, so the row is gone with no
        ''' Deleted state left for a later database update.
        ''' </summary>
        Public Sub RemoveSuccessionRow(ByVal row As SuccessionRow)
            MyBase.Rows.Remove(row)
        End Sub 'RemoveSuccessionRow

        ''' <summary>
        ''' Arguments map to columns by position, so swapping two Integer arguments such as
        ''' Probability and Risk still compiles but stores each value in the other's column.
        ''' </summary>
        Public Overloads Function AddSuccessionRow(ByVal SuccessionID As Integer, ByVal DateStamp As Date, ByVal DepartmentID As Integer, ByVal EligibilityDate As Date, ByVal EmployeeID As Integer, ByVal LocationID As Integer, ByVal PositionID As Integer, ByVal Probability As Integer, ByVal Risk As Integer) As SuccessionRow
            ' NewRow first fills all nine defaults, and the ItemArray below then replaces every
            ' one of them.
            Dim SuccessionRowRow As SuccessionRow = CType(Me.NewRow(), SuccessionRow)
            ' Values go in the column order of InitClass: SuccessionID first, then the rest in alphabetical order.
            SuccessionRowRow.ItemArray = New Object() {SuccessionID, DateStamp, DepartmentID, EligibilityDate, EmployeeID, LocationID, PositionID, Probability, Risk}
            ' A SuccessionID already in the table throws a ConstraintException here and the row is
            ' not added; adding ID 12 twice fails on the second call.
            MyBase.Rows.Add(SuccessionRowRow)
            Return SuccessionRowRow
        End Function 'AddSuccessionRow

    End Class 'SuccessionTable

End Namespace
