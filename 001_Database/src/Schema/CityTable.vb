' Holds city records in memory as a typed table keyed on the integer CityID, with IsActive, Name,
' Number and Tax columns. A new table gets its schema from InitClass. A clone keeps its copied
' columns and has its fields rebound by InitVars. Every row is created through NewRowFromBuilder
' as a CityRow, and the typed accessors cast Rows entries to that type.
Namespace Schema
<System.Diagnostics.DebuggerStepThrough()> _
Public Class CityTable
    Inherits DataTable
    Implements IEnumerable

    Private m_CityIDColumn As DataColumn
    Private m_IsActiveColumn As DataColumn
    Private m_NameColumn As DataColumn
    Private m_NumberColumn As DataColumn
    Private m_TaxColumn As DataColumn


    Friend Sub New()
        MyBase.New("CityTable")
        InitClass()
    End Sub
    ''' <summary>
    ''' Copies table settings from another table without building columns. The column fields remain
    ''' Nothing until InitVars runs, and the source table must have a DataSet.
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
    End Sub

    <System.ComponentModel.Browsable(False)> _
    Public ReadOnly Property Count() As Integer
        Get
            Return Me.Rows.Count
        End Get
    End Property

    ''' <summary>
    ''' Looks up by position, not by CityID; use FindByPrimaryKey to look up by key.
    ''' </summary>
    Default Public ReadOnly Property Item(ByVal index As Integer) As CityRow
        Get
            Return CType(Me.Rows(index), CityRow)
        End Get
    End Property


    Friend ReadOnly Property CityIDColumn() As DataColumn
        Get
            Return Me.m_CityIDColumn
        End Get
    End Property
    Friend ReadOnly Property IsActiveColumn() As DataColumn
        Get
            Return Me.m_IsActiveColumn
        End Get
    End Property
    Friend ReadOnly Property NameColumn() As DataColumn
        Get
            Return Me.m_NameColumn
        End Get
    End Property
    Friend ReadOnly Property NumberColumn() As DataColumn
        Get
            Return Me.m_NumberColumn
        End Get
    End Property
    Friend ReadOnly Property TaxColumn() As DataColumn
        Get
            Return Me.m_TaxColumn
        End Get
    End Property

    Public Sub AddCityRow(ByVal row As CityRow)
        Me.Rows.Add(CType(row, DataRow))
    End Sub

    ''' <summary>
    ''' Returns Nothing when no row has the given CityID.
    ''' </summary>
    Public Function FindByPrimaryKey(ByVal CityID As Int32) As CityRow
        Return CType(Me.Rows.Find(New Object() {CityID}), CityRow)
    End Function

    Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
        Return Me.Rows.GetEnumerator
    End Function

    ''' <summary>
    ''' InitVars rebinds the five fields to the clone's columns so that the Friend column properties
    ''' work on the copy.
    ''' </summary>
    Public Overrides Function Clone() As DataTable
        Dim cln As CityTable = CType(MyBase.Clone, CityTable)
        cln.InitVars()
        Return cln
    End Function

    Protected Overrides Function CreateInstance() As DataTable
        Return New CityTable
    End Function

    Friend Sub InitVars()
        Me.m_CityIDColumn = Me.Columns("CityID")
        Me.m_IsActiveColumn = Me.Columns("IsActive")
        Me.m_NameColumn = Me.Columns("Name")
        Me.m_NumberColumn = Me.Columns("Number")
        Me.m_TaxColumn = Me.Columns("Tax")
    End Sub

    ''' <summary>
    ''' Column order here is the order AddCityRow fills through ItemArray: CityID, IsActive, Name,
    ''' Number, Tax.
    ''' </summary>
    Private Sub InitClass()
        Me.m_CityIDColumn = New DataColumn("CityID", GetType(Int32), Nothing, System.Data.MappingType.Element)
        Me.Columns.Add(Me.m_CityIDColumn)
        Me.m_CityIDColumn.AllowDBNull = True
        Me.m_CityIDColumn.Caption = "City"
        Me.m_CityIDColumn.DefaultValue = 0
        ' Setting the primary key forces CityID to be unique and non-nullable, overriding the
        ' AllowDBNull line above. Because the default key is 0, rows added without their own
        ' CityID collide at 0.
        Me.PrimaryKey = New DataColumn() {Me.m_CityIDColumn}

        Me.m_IsActiveColumn = New DataColumn("IsActive", GetType(Boolean), Nothing, System.Data.MappingType.Element)
        Me.Columns.Add(Me.m_IsActiveColumn)
        Me.m_IsActiveColumn.AllowDBNull = True
        Me.m_IsActiveColumn.Caption = "Is Active"
        ' DefaultValue is converted to the column's Boolean type, so the string "False" gives new
        ' rows IsActive = False.
        Me.m_IsActiveColumn.DefaultValue = Boolean.FalseString

        Me.m_NameColumn = New DataColumn("Name", GetType(String), Nothing, System.Data.MappingType.Element)
        Me.Columns.Add(Me.m_NameColumn)
        Me.m_NameColumn.AllowDBNull = True
        Me.m_NameColumn.Caption = "Name"
        Me.m_NameColumn.DefaultValue = String.Empty

        ' Number is stored as a String, not a numeric type, so it keeps whatever text is assigned.
        Me.m_NumberColumn = New DataColumn("Number", GetType(String), Nothing, System.Data.MappingType.Element)
        Me.Columns.Add(Me.m_NumberColumn)
        Me.m_NumberColumn.AllowDBNull = True
        Me.m_NumberColumn.Caption = "Number"
        Me.m_NumberColumn.DefaultValue = String.Empty

        Me.m_TaxColumn = New DataColumn("Tax", GetType(Double), Nothing, System.Data.MappingType.Element)
        Me.Columns.Add(Me.m_TaxColumn)
        Me.m_TaxColumn.AllowDBNull = True
        Me.m_TaxColumn.Caption = "Tax"
        ' The integer 0 is converted to the Double column type, so new rows read Tax as 0.0.
        Me.m_TaxColumn.DefaultValue = 0
    End Sub

    Public Function NewCityRow() As CityRow
        Return CType(Me.NewRow, CityRow)
    End Function

    ''' <summary>
    ''' The base class calls this for every new row, which is why casts to CityRow hold.
    ''' </summary>
    Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
        Return New CityRow(builder)
    End Function

    Protected Overrides Function GetRowType() As System.Type
        Return GetType(CityRow)
    End Function

    ''' <summary>
    ''' Each row-event override only calls the base, so the standard events still reach handlers.
    ''' </summary>
    Protected Overrides Sub OnRowChanged(ByVal e As DataRowChangeEventArgs)
        MyBase.OnRowChanged(e)
    End Sub

    Protected Overrides Sub OnRowChanging(ByVal e As DataRowChangeEventArgs)
        MyBase.OnRowChanging(e)
    End Sub

    Protected Overrides Sub OnRowDeleted(ByVal e As DataRowChangeEventArgs)
        MyBase.OnRowDeleted(e)
    End Sub

    Protected Overrides Sub OnRowDeleting(ByVal e As DataRowChangeEventArgs)
        MyBase.OnRowDeleting(e)
    End Sub

    ''' <summary>
    ''' Takes the row out of Rows entirely rather than marking it deleted.
    ''' </summary>
    Public Sub RemoveCityRow(ByVal row As CityRow)
        Me.Rows.Remove(CType(row, DataRow))
    End Sub

    Public Function AddCityRow(ByVal CityID As Int32, ByVal IsActive As Boolean, ByVal Name As String, ByVal Number As String, ByVal Tax As Double) As CityRow
        Dim rowCityRow As CityRow = CType(Me.NewRow, CityRow)
        ' Positions must match InitClass. For example, AddCityRow(7, True, name, number, 0.05)
        ' sets CityID 7, IsActive True and Tax 0.05.
        rowCityRow.ItemArray = New Object() {CityID, IsActive, Name, Number, Tax}
        Me.Rows.Add(rowCityRow)
        Return rowCityRow
    End Function
End Class
End Namespace
