' Defines a typed ADO.NET table of wage records, keyed on WageID, whose rows are WageRow objects.
' Its twelve columns each have a caption and a zero default. The parameterless constructor builds
' the schema in InitClass and keeps each column in a private field. InitVars rebinds those fields
' by name, which Clone does after the base copy. Every row is made by NewRow through
' NewRowFromBuilder, so the typed Add, Find, Remove and indexer members can cast what the base
' collection returns, and the row-event overrides only pass events on to the base.
Option Explicit On 
Option Strict On

Namespace Schema
    ''' <summary>
    ''' Represents the strongly named DataTable class.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerStepThrough()> _
    Public Class WageTable
        Inherits DataTable
        Implements IEnumerable

        ''' <summary>
        ''' Each field holds one column so typed members can reach it without a name lookup;
        ''' InitClass sets them when the schema is built, and InitVars sets them again by name.
        ''' </summary>
        Private m_WageIDColumn As DataColumn
        Private m_EmployeeIDColumn As DataColumn
        Private m_FederalColumn As DataColumn
        Private m_InsuranceColumn As DataColumn
        Private m_MedicareColumn As DataColumn
        Private m_OtherColumn As DataColumn
        Private m_OvertimeRateColumn As DataColumn
        Private m_SocialSecurityColumn As DataColumn
        Private m_StateColumn As DataColumn
        Private m_TaxStatusColumn As DataColumn
        Private m_ValueColumn As DataColumn
        Private m_WageTypeIDColumn As DataColumn

        Friend Sub New()
            ' "WageTable" becomes the TableName, and InitClass then adds the columns, so a table
            ' made here is ready for rows.
            MyBase.New("WageTable")
            InitClass()
        End Sub

        Friend Sub New(ByVal table As DataTable)
            ' Copies only table-level settings from an existing table; no columns are added, so
            ' the column fields stay Nothing until InitVars runs on a table that already has these
            ' columns.
            MyBase.New(table.TableName)
            ' The source table must belong to a DataSet because table.DataSet is read;
            ' CaseSensitive is copied only when it differs from the DataSet's value.
            If table.CaseSensitive <> table.DataSet.CaseSensitive Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            ' Locales are compared by culture name through ToString, so a table on "fr-FR" inside
            ' a DataSet on "en-US" keeps "fr-FR" here.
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

        <Global.System.ComponentModel.Browsable(False)> _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property


        ''' <summary>
        ''' Default indexer, so table(0) gives the first row already typed; an index outside 0 to
        ''' Count - 1 makes Rows throw, and the cast holds because NewRowFromBuilder creates only
        ''' WageRow instances.
        ''' </summary>
        Public Default ReadOnly Property Item(ByVal index As Integer) As WageRow
            Get
                Return CType(Me.Rows(index), WageRow)
            End Get
        End Property

        ''' <summary>
        ''' These Friend accessors hand back the cached fields, giving code in this assembly a
        ''' direct column reference.
        ''' </summary>
        Friend ReadOnly Property WageIDColumn() As DataColumn
            Get
                Return m_WageIDColumn
            End Get
        End Property

        Friend ReadOnly Property EmployeeIDColumn() As DataColumn
            Get
                Return m_EmployeeIDColumn
            End Get
        End Property

        Friend ReadOnly Property FederalColumn() As DataColumn
            Get
                Return m_FederalColumn
            End Get
        End Property

        Friend ReadOnly Property InsuranceColumn() As DataColumn
            Get
                Return m_InsuranceColumn
            End Get
        End Property

        Friend ReadOnly Property MedicareColumn() As DataColumn
            Get
                Return m_MedicareColumn
            End Get
        End Property

        Friend ReadOnly Property OtherColumn() As DataColumn
            Get
                Return m_OtherColumn
            End Get
        End Property

        Friend ReadOnly Property OvertimeRateColumn() As DataColumn
            Get
                Return m_OvertimeRateColumn
            End Get
        End Property

        Friend ReadOnly Property SocialSecurityColumn() As DataColumn
            Get
                Return m_SocialSecurityColumn
            End Get
        End Property

        Friend ReadOnly Property StateColumn() As DataColumn
            Get
                Return m_StateColumn
            End Get
        End Property

        Friend ReadOnly Property TaxStatusColumn() As DataColumn
            Get
                Return m_TaxStatusColumn
            End Get
        End Property

        Friend ReadOnly Property ValueColumn() As DataColumn
            Get
                Return m_ValueColumn
            End Get
        End Property

        Friend ReadOnly Property WageTypeIDColumn() As DataColumn
            Get
                Return m_WageTypeIDColumn
            End Get
        End Property


        ''' <summary>
        ''' Rows.Add enforces the WageID primary key, so a second row with the same WageID raises a
        ''' ConstraintException.
        ''' </summary>
        Public Sub AddWageRow(ByVal row As WageRow)
            Me.Rows.Add(row)
        End Sub

        ''' <summary>
        ''' Searches the single key column set in InitClass; Find returns Nothing when no row
        ''' matches and the cast keeps Nothing, so callers must test the result.
        ''' </summary>
        Public Function FindByPrimaryKey(ByVal WageID As Integer) As WageRow
            Return CType(Me.Rows.Find(New Object() {WageID}), WageRow)
        End Function

        ''' <summary>
        ''' Lets For Each walk the rows; under Option Strict each item comes back as Object and
        ''' needs a cast to WageRow.
        ''' </summary>
        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function

        ''' <summary>
        ''' The base Clone makes the copy through CreateInstance and copies the schema without data;
        ''' InitVars then finds each column by name so the typed fields refer to the columns the
        ''' copy actually holds.
        ''' </summary>
        Public Overrides Function Clone() As DataTable
            Dim tbl As WageTable = CType(MyBase.Clone, WageTable)
            tbl.InitVars()
            Return tbl
        End Function

        Protected Overrides Function CreateInstance() As DataTable
            Return New WageTable
        End Function

        ''' <summary>
        ''' Columns(name) returns Nothing for an unknown name, so renaming a column in InitClass
        ''' without changing the matching string here leaves that field Nothing after Clone.
        ''' </summary>
        Friend Sub InitVars()
            m_WageIDColumn = MyBase.Columns("WageID")
            m_EmployeeIDColumn = MyBase.Columns("EmployeeID")
            m_FederalColumn = MyBase.Columns("Federal")
            m_InsuranceColumn = MyBase.Columns("Insurance")
            m_MedicareColumn = MyBase.Columns("Medicare")
            m_OtherColumn = MyBase.Columns("Other")
            m_OvertimeRateColumn = MyBase.Columns("OvertimeRate")
            m_SocialSecurityColumn = MyBase.Columns("SocialSecurity")
            m_StateColumn = MyBase.Columns("State")
            m_TaxStatusColumn = MyBase.Columns("TaxStatus")
            m_ValueColumn = MyBase.Columns("Value")
            m_WageTypeIDColumn = MyBase.Columns("WageTypeID")
        End Sub

        Private Sub InitClass()
            ' The order columns are added here is the ItemArray order in the twelve-parameter
            ' AddWageRow, so inserting or moving a column means changing that array as well.
            m_WageIDColumn = New DataColumn("WageID", GetType(Integer), Nothing, MappingType.Element)
            MyBase.Columns.Add(m_WageIDColumn)
            ' Setting PrimaryKey below turns AllowDBNull off and makes WageID unique, so this
            ' column never accepts null.
            m_WageIDColumn.AllowDBNull = True
            m_WageIDColumn.Caption = "Wage"
            ' Every new row starts with WageID 0, so two rows added without setting WageID collide
            ' on the key and the second Add fails.
            m_WageIDColumn.DefaultValue = 0
            MyBase.PrimaryKey = New DataColumn() {m_WageIDColumn}
            m_EmployeeIDColumn = New DataColumn("EmployeeID", GetType(Integer), Nothing, MappingType.Element)
            MyBase.Columns.Add(m_EmployeeIDColumn)
            m_EmployeeIDColumn.AllowDBNull = True
            m_EmployeeIDColumn.Caption = "Employee"
            m_EmployeeIDColumn.DefaultValue = 0
            m_FederalColumn = New DataColumn("Federal", GetType(Double), Nothing, MappingType.Element)
            MyBase.Columns.Add(m_FederalColumn)
            m_FederalColumn.AllowDBNull = True
            m_FederalColumn.Caption = "Federal"
            ' The default is cast to Double to match the column's data type, as in every Double
            ' column below, while Integer columns take a plain 0.
            m_FederalColumn.DefaultValue = CType(0, Double)
            m_InsuranceColumn = New DataColumn("Insurance", GetType(Double), Nothing, MappingType.Element)
            MyBase.Columns.Add(m_InsuranceColumn)
            m_InsuranceColumn.AllowDBNull = True
            m_InsuranceColumn.Caption = "Insurance"
            m_InsuranceColumn.DefaultValue = CType(0, Double)
            m_MedicareColumn = New DataColumn("Medicare", GetType(Double), Nothing, MappingType.Element)
            MyBase.Columns.Add(m_MedicareColumn)
            m_MedicareColumn.AllowDBNull = True
            m_MedicareColumn.Caption = "Medicare"
            m_MedicareColumn.DefaultValue = CType(0, Double)
            m_OtherColumn = New DataColumn("Other", GetType(Double), Nothing, MappingType.Element)
            MyBase.Columns.Add(m_OtherColumn)
            m_OtherColumn.AllowDBNull = True
            m_OtherColumn.Caption = "Other"
            m_OtherColumn.DefaultValue = CType(0, Double)
            m_OvertimeRateColumn = New DataColumn("OvertimeRate", GetType(Double), Nothing, MappingType.Element)
            MyBase.Columns.Add(m_OvertimeRateColumn)
            m_OvertimeRateColumn.AllowDBNull = True
            m_OvertimeRateColumn.Caption = "Overtime Rate"
            m_OvertimeRateColumn.DefaultValue = CType(0, Double)
            m_SocialSecurityColumn = New DataColumn("SocialSecurity", GetType(Double), Nothing, MappingType.Element)
            MyBase.Columns.Add(m_SocialSecurityColumn)
            m_SocialSecurityColumn.AllowDBNull = True
            m_SocialSecurityColumn.Caption = "Social Security"
            m_SocialSecurityColumn.DefaultValue = CType(0, Double)
            m_StateColumn = New DataColumn("State", GetType(Double), Nothing, MappingType.Element)
            MyBase.Columns.Add(m_StateColumn)
            m_StateColumn.AllowDBNull = True
            m_StateColumn.Caption = "State"
            m_StateColumn.DefaultValue = CType(0, Double)
            m_TaxStatusColumn = New DataColumn("TaxStatus", GetType(Integer), Nothing, MappingType.Element)
            MyBase.Columns.Add(m_TaxStatusColumn)
            m_TaxStatusColumn.AllowDBNull = True
            m_TaxStatusColumn.Caption = "Tax Status"
            m_TaxStatusColumn.DefaultValue = 0
            m_ValueColumn = New DataColumn("Value", GetType(Double), Nothing, MappingType.Element)
            MyBase.Columns.Add(m_ValueColumn)
            m_ValueColumn.AllowDBNull = True
            m_ValueColumn.Caption = "Value"
            m_ValueColumn.DefaultValue = CType(0, Double)
            m_WageTypeIDColumn = New DataColumn("WageTypeID", GetType(Integer), Nothing, MappingType.Element)
            MyBase.Columns.Add(m_WageTypeIDColumn)
            m_WageTypeIDColumn.AllowDBNull = True
            m_WageTypeIDColumn.Caption = "Wage Type"
            m_WageTypeIDColumn.DefaultValue = 0
        End Sub

        ''' <summary>
        ''' Returns a detached row filled with the column defaults, 0 in every column; it joins the
        ''' table only through AddWageRow.
        ''' </summary>
        Public Function NewWageRow() As WageRow
            Return CType(Me.NewRow, WageRow)
        End Function

        ''' <summary>
        ''' The base NewRow calls this to build each row, which is what makes every row in this
        ''' table a WageRow.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New WageRow(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            Return GetType(WageRow)
        End Function

        ''' <summary>
        ''' Forwards to the base so RowChanged handlers still fire; the three overrides below do the
        ''' same for their own events.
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
        ''' Rows.Remove takes the row out at once instead of marking it Deleted, so a later adapter
        ''' update sees no deletion for it; it throws when the row is not in this table.
        ''' </summary>
        Public Sub RemoveWageRow(ByVal row As WageRow)
            Me.Rows.Remove(row)
        End Sub

        Public Function AddWageRow(ByVal WageID As Integer, ByVal EmployeeID As Integer, ByVal Federal As Double, ByVal Insurance As Double, ByVal Medicare As Double, ByVal Other As Double, ByVal OvertimeRate As Double, ByVal SocialSecurity As Double, ByVal State As Double, ByVal TaxStatus As Integer, ByVal Value As Double, ByVal WageTypeID As Integer) As WageRow
            Dim rowWageRow As WageRow = CType(Me.NewRow, WageRow)
            ' Values match columns by position, in the order InitClass adds them, from WageID
            ' first to WageTypeID last.
            rowWageRow.ItemArray = New Object() {WageID, EmployeeID, Federal, Insurance, Medicare, Other, OvertimeRate, SocialSecurity, State, TaxStatus, Value, WageTypeID}
            ' Adding checks the WageID key, so a duplicate WageID throws and the new row stays
            ' detached.
            Me.Rows.Add(rowWageRow)
            Return rowWageRow
        End Function
    End Class

End Namespace
