' Holds district records in a typed DataTable with an integer key, a country ID, a name and a
' short name, and types each row as DistrictRow. InitClass builds and caches the four columns, and
' InitVars re-caches them by name after Clone. Rows come from NewDistrictRow, or from values via
' AddDistrictRow. They are read by key, by position or by enumeration.
Option Strict Off
Option Explicit On

Imports System
Imports System.Data

Namespace Schema
    <System.Diagnostics.DebuggerStepThrough()> Public Class DistrictTable
        Inherits DataTable
        Implements System.Collections.IEnumerable

        ' Members
        Private m_DistrictIDColumn As DataColumn
        Private m_CountryIDColumn As DataColumn
        Private m_NameColumn As DataColumn
        Private m_ShortNameColumn As DataColumn

        ' Constructor
        Friend Sub New()
            MyBase.New("DistrictTable")
            InitClass()
        End Sub
        ''' <summary>
        ''' Copies table-level settings only. Case sensitivity, locale and namespace are copied only
        ''' when they differ from the source's DataSet, which must be set. No columns or key are
        ''' created.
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

        ' Properties
        <System.ComponentModel.Browsable(False)> _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        Public Default ReadOnly Property Item(ByVal index As Integer) As DistrictRow
            Get
                ' Indexes Rows by position in insertion order, not by DistrictID. An out-of-range
                ' index throws.
                Return CType(Me.Rows(index), DistrictRow)
            End Get
        End Property

        Friend ReadOnly Property DistrictIDColumn() As DataColumn
            Get
                Return m_DistrictIDColumn
            End Get
        End Property
        Friend ReadOnly Property CountryIDColumn() As DataColumn
            Get
                Return m_CountryIDColumn
            End Get
        End Property
        Friend ReadOnly Property NameColumn() As DataColumn
            Get
                Return m_NameColumn
            End Get
        End Property
        Friend ReadOnly Property ShortNameColumn() As DataColumn
            Get
                Return m_ShortNameColumn
            End Get
        End Property

        ' Methods
        Public Sub AddDistrictRow(ByVal row As DistrictRow)
            Me.Rows.Add(row)
        End Sub
        Public Function FindByPrimaryKey(ByVal DistrictID As Integer) As DistrictRow
            ' An unknown DistrictID yields Nothing. The search needs the primary key, which
            ' InitClass sets.
            Return CType(Me.Rows.Find(New Object() {DistrictID}), DistrictRow)
        End Function
        Public Overloads Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        Public Overrides Function Clone() As DataTable
            ' After the base Clone copies the schema, InitVars rebinds the clone's fields to its
            ' own columns by name.
            Dim cln As DistrictTable = CType(MyBase.Clone, DistrictTable)
            cln.InitVars()
            Return cln
        End Function
        Protected Overrides Function CreateInstance() As DataTable
            ' Lets the base Clone create a DistrictTable, so the copy keeps the typed members.
            Return New DistrictTable
        End Function
        Friend Sub InitVars()
            m_DistrictIDColumn = MyBase.Columns("DistrictID")
            m_CountryIDColumn = MyBase.Columns("CountryID")
            m_NameColumn = MyBase.Columns("Name")
            m_ShortNameColumn = MyBase.Columns("ShortName")
        End Sub
        Private Sub InitClass()
            ' Columns are added in the order DistrictID, CountryID, Name, ShortName.
            ' AddDistrictRow fills ItemArray in this order.
            m_DistrictIDColumn = New DataColumn("DistrictID", GetType(System.Int32), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(m_DistrictIDColumn)
            m_DistrictIDColumn.AllowDBNull = True
            m_DistrictIDColumn.Caption = "District"
            m_DistrictIDColumn.DefaultValue = 0
            ' As the primary key, DistrictID is unique and non-null in spite of AllowDBNull. Only
            ' one row can keep the default of 0.
            MyBase.PrimaryKey = New DataColumn() {m_DistrictIDColumn}

            m_CountryIDColumn = New DataColumn("CountryID", GetType(System.Int32), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(m_CountryIDColumn)
            m_CountryIDColumn.AllowDBNull = True
            m_CountryIDColumn.Caption = "Country"
            ' No relation ties CountryID to a country table here, so any Integer is accepted. A
            ' value of 0 is stored when none is given.
            m_CountryIDColumn.DefaultValue = 0

            m_NameColumn = New DataColumn("Name", GetType(System.String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(m_NameColumn)
            m_NameColumn.AllowDBNull = True
            m_NameColumn.Caption = "Name"
            m_NameColumn.DefaultValue = String.Empty

            m_ShortNameColumn = New DataColumn("ShortName", GetType(System.String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(m_ShortNameColumn)
            m_ShortNameColumn.AllowDBNull = True
            m_ShortNameColumn.Caption = "Short Name"
            m_ShortNameColumn.DefaultValue = String.Empty
        End Sub
        Public Function NewDistrictRow() As DistrictRow
            ' NewRow sets the defaults and creates the row via NewRowFromBuilder, so the cast
            ' holds. The row stays detached until AddDistrictRow(row) adds it.
            Return CType(Me.NewRow, DistrictRow)
        End Function
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New DistrictRow(builder)
        End Function
        Protected Overrides Function GetRowType() As System.Type
            Return GetType(DistrictRow)
        End Function
        Protected Overrides Sub OnRowChanged(ByVal e As DataRowChangeEventArgs)
            ' Each of these overrides just calls the base, so the row events are still raised.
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
        Public Sub RemoveDistrictRow(ByVal row As DistrictRow)
            ' Removes the row outright instead of marking it Deleted, so the removal is not
            ' tracked as a change.
            Me.Rows.Remove(row)
        End Sub
        Public Function AddDistrictRow(ByVal DistrictID As Integer, ByVal CountryID As Integer, ByVal Name As String, ByVal ShortName As String) As DistrictRow
            Dim rowDistrictRow As DistrictRow = CType(Me.NewRow, DistrictRow)
            ' Values are stored by position. For example, AddDistrictRow(4, 7, "Tyrol", "TY")
            ' stores DistrictID 4, CountryID 7, Name "Tyrol" and ShortName "TY". A duplicate
            ' DistrictID makes Rows.Add throw.
            rowDistrictRow.ItemArray = New Object() {DistrictID, CountryID, Name, ShortName}
            Me.Rows.Add(rowDistrictRow)
            Return rowDistrictRow
        End Function

    End Class

End Namespace
