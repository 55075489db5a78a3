' Holds grant records in memory as a typed DataTable of eight columns: integer key, two dates,
' employee id, enrolment flag, notes, number text and a Double value. InitClass builds and caches
' the columns, and InitVars rebinds the cached fields by name after Clone or the copy constructor.
' DateStamp's default is shared table state that NewGrantRow rewrites on every call, so the
' default a row receives depends on which creation path was used. Typed GrantRow instances come
' from NewRowFromBuilder whenever DataTable makes a row.
Imports System
Imports System.Xml.XPath
Imports System.Xml.Serialization
Imports System.ComponentModel
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Data
Imports System.Data.SqlTypes
Imports System.Collections.Generic

Namespace Schema

    <DebuggerStepThrough()> _
    Public Class GrantTable
        Inherits DataTable
        Implements IEnumerable

        ''' <summary>
        ''' Column fields are set by InitClass for a freshly built table, or by InitVars for a clone
        ''' or copy; until then they are Nothing.
        ''' </summary>
        Private m_GrantIDColumn As DataColumn
        Private m_DateStampColumn As DataColumn
        Private m_EligibilityDateColumn As DataColumn
        Private m_EmployeeIDColumn As DataColumn
        Private m_IsEnrolledColumn As DataColumn
        Private m_NotesColumn As DataColumn
        Private m_NumberColumn As DataColumn
        Private m_ValueColumn As DataColumn

        Friend Sub New()
            MyBase.New("GrantTable")
            InitClass()
        End Sub 'New

        ''' <summary>
        ''' Copies case sensitivity, locale and namespace only where the source differs from its
        ''' DataSet, then copies prefix, capacity and display expression. The source must belong to
        ''' a DataSet, because table.DataSet is read without a check. No columns or key are created
        ''' here.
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

        <Browsable(False)> _
        Public ReadOnly Property Count() As Integer
            Get
                ' Counts every row in Rows, including rows marked Deleted that are not yet
                ' accepted.
                Return MyBase.Rows.Count
            End Get
        End Property 'Count

        Default Public ReadOnly Property Item(ByVal index As Integer) As GrantRow
            Get
                Return CType(MyBase.Rows(index), GrantRow)
            End Get
        End Property 'Item

        Friend ReadOnly Property GrantIDColumn() As DataColumn
            Get
                Return m_GrantIDColumn
            End Get
        End Property 'GrantIDColumn

        Friend ReadOnly Property DateStampColumn() As DataColumn
            Get
                Return m_DateStampColumn
            End Get
        End Property 'DateStampColumn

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

        Friend ReadOnly Property IsEnrolledColumn() As DataColumn
            Get
                Return m_IsEnrolledColumn
            End Get
        End Property 'IsEnrolledColumn

        Friend ReadOnly Property NotesColumn() As DataColumn
            Get
                Return m_NotesColumn
            End Get
        End Property 'NotesColumn

        Friend ReadOnly Property NumberColumn() As DataColumn
            Get
                Return m_NumberColumn
            End Get
        End Property 'NumberColumn

        Friend ReadOnly Property ValueColumn() As DataColumn
            Get
                Return m_ValueColumn
            End Get
        End Property 'ValueColumn

        Public Overloads Sub AddGrantRow(ByVal row As GrantRow)
            MyBase.Rows.Add(row)
        End Sub 'AddGrantRow

        Public Function FindByPrimaryKey(ByVal GrantID As Integer) As GrantRow
            ' Returns Nothing when no row has that GrantID; the lookup relies on the key set in
            ' InitClass.
            Return CType(MyBase.Rows.Find(New Object() {GrantID}), GrantRow)
        End Function 'FindByPrimaryKey

        Public Overloads Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return MyBase.Rows.GetEnumerator()
        End Function 'GetEnumerator

        Public Overrides Function Clone() As DataTable
            ' Base Clone builds the copy through CreateInstance and copies this schema into it;
            ' InitVars then points the copy's fields at its own columns, not at the ones InitClass
            ' first created.
            Dim cln As GrantTable = CType(MyBase.Clone(), GrantTable)
            cln.InitVars()
            Return cln
        End Function 'Clone

        Protected Overrides Function CreateInstance() As DataTable
            Return New GrantTable()
        End Function 'CreateInstance

        Friend Sub InitVars()
            m_GrantIDColumn = MyBase.Columns("GrantID")
            m_DateStampColumn = MyBase.Columns("DateStamp")
            m_EligibilityDateColumn = MyBase.Columns("EligibilityDate")
            m_EmployeeIDColumn = MyBase.Columns("EmployeeID")
            m_IsEnrolledColumn = MyBase.Columns("IsEnrolled")
            m_NotesColumn = MyBase.Columns("Notes")
            m_NumberColumn = MyBase.Columns("Number")
            m_ValueColumn = MyBase.Columns("Value")
        End Sub 'InitVars

        Private Sub InitClass()
            m_GrantIDColumn = New DataColumn("GrantID", GetType(Integer), Nothing, MappingType.Element)
            MyBase.Columns.Add(m_GrantIDColumn)
            ' The primary key set three lines below overrides this setting and makes GrantID
            ' non-null and unique, so two new rows left at default 0 collide on the second Add.
            Me.m_GrantIDColumn.AllowDBNull = True
            Me.m_GrantIDColumn.Caption = "Grant"
            Me.m_GrantIDColumn.DefaultValue = 0
            Me.PrimaryKey = New DataColumn() {Me.m_GrantIDColumn}
            m_DateStampColumn = New DataColumn("DateStamp", GetType(DateTime), Nothing, MappingType.Element)
            MyBase.Columns.Add(m_DateStampColumn)
            Me.m_DateStampColumn.AllowDBNull = True
            Me.m_DateStampColumn.Caption = "Date Stamp"
            ' NewGrantRow reads DateTime.Now again, so a new row defaults to when it was made.
            ' EligibilityDate below keeps the moment the table was built.
            Me.m_DateStampColumn.DefaultValue = DateTime.Now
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
            m_IsEnrolledColumn = New DataColumn("IsEnrolled", GetType(Boolean), Nothing, MappingType.Element)
            MyBase.Columns.Add(m_IsEnrolledColumn)
            Me.m_IsEnrolledColumn.AllowDBNull = True
            Me.m_IsEnrolledColumn.Caption = "Is Enrolled"
            ' DefaultValue is converted to the column's Boolean type, so the string False becomes
            ' the Boolean False.
            Me.m_IsEnrolledColumn.DefaultValue = Boolean.FalseString
            m_NotesColumn = New DataColumn("Notes", GetType(String), Nothing, MappingType.Element)
            MyBase.Columns.Add(m_NotesColumn)
            Me.m_NotesColumn.AllowDBNull = True
            Me.m_NotesColumn.Caption = "Notes"
            Me.m_NotesColumn.DefaultValue = String.Empty
            m_NumberColumn = New DataColumn("Number", GetType(String), Nothing, MappingType.Element)
            MyBase.Columns.Add(m_NumberColumn)
            Me.m_NumberColumn.AllowDBNull = True
            Me.m_NumberColumn.Caption = "Number"
            Me.m_NumberColumn.DefaultValue = String.Empty
            m_ValueColumn = New DataColumn("Value", GetType(Double), Nothing, MappingType.Element)
            MyBase.Columns.Add(m_ValueColumn)
            Me.m_ValueColumn.AllowDBNull = True
            Me.m_ValueColumn.Caption = "Value"
            ' The Integer 0 is converted to the column type, so the default is the Double 0.0.
            Me.m_ValueColumn.DefaultValue = 0
        End Sub 'InitClass

        Public Function NewGrantRow() As GrantRow
            ' This sets the default for the whole table, not just this row, so rows later made by
            ' a plain NewRow also get this time until NewGrantRow runs again.
            Me.m_DateStampColumn.DefaultValue = DateTime.Now
            Return CType(Me.NewRow(), GrantRow)
        End Function 'NewGrantRow

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New GrantRow(builder)
        End Function 'NewRowFromBuilder

        Protected Overrides Function GetRowType() As Type
            Return GetType(GrantRow)
        End Function 'GetRowType

        Protected Overrides Sub OnRowChanged(ByVal e As DataRowChangeEventArgs)
            ' Only passes to the base so event handlers still run; anything added here also
            ' affects the rows added by AddGrantRow.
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

        Public Sub RemoveGrantRow(ByVal row As GrantRow)
            ' Detaches the row immediately, not as a pending delete; the row must be in this
            ' table.
            MyBase.Rows.Remove(row)
        End Sub 'RemoveGrantRow

        Public Overloads Function AddGrantRow(ByVal GrantID As Integer, ByVal DateStamp As DateTime, ByVal EligibilityDate As DateTime, ByVal EmployeeID As Integer, ByVal IsEnrolled As Boolean, ByVal Notes As String, ByVal Number As String, ByVal Value As Double) As GrantRow
            ' Calls NewRow directly, so the DateStamp default is not refreshed here; the ItemArray
            ' below overwrites all eight columns anyway.
            Dim GrantRowRow As GrantRow = CType(Me.NewRow(), GrantRow)
            ' The order must match InitClass: GrantID, DateStamp, EligibilityDate, EmployeeID,
            ' IsEnrolled, Notes, Number, Value. For example, (7, d1, d2, 4, True, "", "N-1",
            ' 250.5) stores 250.5 in Value, and Rows.Add then checks the key 7 for duplicates.
            GrantRowRow.ItemArray = New Object() {GrantID, DateStamp, EligibilityDate, EmployeeID, IsEnrolled, Notes, Number, Value}
            MyBase.Rows.Add(GrantRowRow)
            Return GrantRowRow
        End Function 'AddGrantRow

    End Class 'GrantTable

End Namespace
