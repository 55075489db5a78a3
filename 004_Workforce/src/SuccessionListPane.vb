' Shows the succession records tied to one department, employee, location or position in a grid,
' and lets the user create, open, delete, print and select them. Databind or Reload store a SQL
' condition in the where field. Initialize prefixes that condition and calls GridDataBind, which
' goes through the overridden Refresh to query SuccessionFacade and bind the rows ordered by
' eligibility date. The bound business objects are kept so that new records get their IDs. The
' create, open and delete actions each requery when they finish.
Imports Common.Business
Imports Common
Imports Database


Partial Friend NotInheritable Class SuccessionListPane
    Inherits Framework.Gui.BaseListPane

    ''' <summary>
    ''' Row index that Open selects again after the grid is requeried.
    ''' </summary>
    Dim CurrentIndex As Integer = 0
    ''' <summary>
    ''' These hold the last object of each type passed to Databind and are never cleared, so
    ''' CreateNew copies the ID of every one that is set.
    ''' </summary>
    Dim businessDepartment As Department
    Dim businessEmployee As Employee
    Dim businessLocation As Location
    Dim businessPosition As Position
    ''' <summary>
    ''' SQL condition used by Refresh; when it is empty, "1=1" is used and every succession row is
    ''' returned.
    ''' </summary>
    Dim where As String = String.Empty

#Region "Constructor"
    Public Sub New()
        InitializeComponent()
        AddHandler Me.Load, AddressOf CtrlSuccessionList_Load
    End Sub
#End Region

#Region "Initialization"
    Private Sub CtrlSuccessionList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)
        LoadAsync()
    End Sub

    ''' <summary>
    ''' Sets the wait cursor, queues the requery on the message loop, and attaches the grid and menu
    ''' handlers.
    ''' </summary>
    Public Sub LoadAsync()
        Me.Cursor = Cursors.WaitCursor
        ' BeginInvoke defers the query until after Load returns. The cursor is reset after it,
        ' so the wait cursor covers the data load.
        Me.BeginInvoke(New RefreshCallback(AddressOf GridDataBind))
        LoadEvents()
    End Sub

    Private Sub GridDataBind()
        Me.Refresh()
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Builds an equality filter from the bound object's ID. For a Department with ID 7 it becomes
    ''' the DepartmentID column name followed by " = 7". Initialize turns this into "1=1 AND ... =
    ''' 7", and Refresh appends an ORDER BY on the eligibility date column.
    ''' </summary>
    Public Overrides Sub Databind(ByVal [object] As Object)

        If TypeOf ([object]) Is Department Then
            businessDepartment = CType([object], Department)
            where = Columns.Succession.DepartmentID & " = " & businessDepartment.DepartmentID.ToString
        End If
        If TypeOf ([object]) Is Employee Then
            businessEmployee = CType([object], Employee)
            where = Columns.Succession.EmployeeID & " = " & businessEmployee.EmployeeID.ToString
        End If
        If TypeOf ([object]) Is Location Then
            businessLocation = CType([object], Location)
            where = Columns.Succession.LocationID & " = " & businessLocation.LocationID.ToString
        End If
        If TypeOf ([object]) Is Position Then
            businessPosition = CType([object], Position)
            where = Columns.Succession.PositionID & " = " & businessPosition.PositionID.ToString
        End If
        Initialize()
    End Sub

    Private Sub Initialize()
        ' "1=1 AND " is added here, so Reload callers must pass only the bare condition.
        If where.Length > 0 Then where = "1=1 AND " & where
        GridDataBind()
    End Sub
#End Region

#Region "BaseListPane"

    ''' <summary>
    ''' The given condition replaces the current filter and is requeried at once.
    ''' </summary>
    Public Overrides Sub Reload(ByVal where As String)
        Me.where = where
        Initialize()
    End Sub

    Public Overrides Sub Check()

    End Sub

    Public Overrides Sub UnCheck()

    End Sub

    ''' <summary>
    ''' This override replaces the control repaint with a requery; GridDataBind reaches it through
    ''' Me.Refresh. On any error the message is shown and the grid keeps its old rows.
    ''' </summary>
    Public Overrides Sub Refresh()
        Try
            Dim succession As Schema.SuccessionTable
            Dim facade As New SuccessionFacade()

            ' With no filter, "1=1" keeps the appended ORDER BY clause valid on its own.
            Dim sql As String = "1=1"
            If where.Length > 0 Then
                sql = where
            End If

            sql &= " ORDER BY " & Columns.Succession.EligibilityDate

            succession = facade.GetSuccessionTableWhere(sql)

            SuccessionList.DataBind(succession)
        Catch eX As Exception
            MessageBox.Show(eX.Message)
        End Try
    End Sub

#End Region

#Region "Private Methods"
    ''' <summary>
    ''' Attaches the grid and context-menu handlers; double-click and the Open menu item both lead
    ''' to Open.
    ''' </summary>
    Private Sub LoadEvents()
        AddHandler SuccessionList.SelectionChanged, AddressOf Me.SelectionChanged
        AddHandler SuccessionList.DoubleClick, AddressOf Me.OpenItem
        AddHandler Me.cmiNew.Click, AddressOf Me.CreateNewItem
        AddHandler Me.cmiDelete.Click, AddressOf Me.CreateDelete
        AddHandler Me.cmiSelectAll.Click, AddressOf Me.SelectAllList
        AddHandler Me.cmiPrint.Click, AddressOf Me.PrintList
        AddHandler Me.cmiOpen.Click, AddressOf Me.OpenItem
    End Sub

    Private Sub SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub
#End Region

#Region "Public Methods"

    Private Sub CreateNewItem(ByVal sender As Object, ByVal e As EventArgs)
        CreateNew()
    End Sub

    Private Sub CreateDelete(ByVal sender As Object, ByVal e As EventArgs)
        Delete()
    End Sub

    ''' <summary>
    ''' Deletes each selected row by the SuccessionID of the Schema.SuccessionRow held in its Tag. A
    ''' failure on one row shows its message, and the loop goes on to the next row. The grid is
    ''' requeried once, after every row has been tried.
    ''' </summary>
    Public Overrides Sub Delete()
        Try

            If SuccessionList.SelectedRows.Count <= 0 Then Return

            Dim facade As New SuccessionFacade()

            Dim row As DataGridViewRow = Nothing
            Dim iCounter As Integer = 0
            'Loop through selecteed rows and delete
            Do While (iCounter <= SuccessionList.SelectedRows.Count - 1)

                Try

                    row = SuccessionList.SelectedRows(iCounter)
                    Dim succession As Schema.SuccessionRow = CType(SuccessionList.SelectedRows.Item(iCounter).Tag, Schema.SuccessionRow)
                    facade.DeleteSuccession(succession.SuccessionID)

                Catch eX As Exception
                    MessageBox.Show(eX.Message)
                End Try

                iCounter += 1

            Loop
            'Rebind the grid
            Refresh()

        Catch eX As Exception

        End Try
    End Sub

    Private Sub SelectAllList(ByVal sender As Object, ByVal e As EventArgs)
        SelectAll()
    End Sub

    Public Overrides Sub SelectAll()
        SuccessionList.SelectAll()
    End Sub

    ''' <summary>
    ''' Printing is started from the menu only when at least one row is selected.
    ''' </summary>
    Private Sub PrintList(ByVal sender As Object, ByVal e As EventArgs)
        Try
            If SuccessionList.SelectedRows.Count <= 0 Then Exit Sub
            Print()
        Catch eX As Exception
        End Try

    End Sub

    Private Sub OpenItem(ByVal sender As Object, ByVal e As EventArgs)
        Open()
    End Sub

    ''' <summary>
    ''' Opens a modal SuccessionView on a new Succession filled with the bound objects' IDs, then
    ''' requeries so that a saved record appears.
    ''' </summary>
    Public Overrides Sub CreateNew()
        Try
            Dim newSuccession As New Succession
            If Not businessDepartment Is Nothing Then newSuccession.DepartmentID = businessDepartment.DepartmentID
            If Not businessEmployee Is Nothing Then newSuccession.EmployeeID = businessEmployee.EmployeeID
            If Not businessLocation Is Nothing Then newSuccession.LocationID = businessLocation.LocationID
            If Not businessPosition Is Nothing Then newSuccession.PositionID = businessPosition.PositionID
            Dim detailForm As New SuccessionView(newSuccession)
            detailForm.ShowDialog()
            detailForm.Dispose()
            Refresh()
        Catch eX As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Opens the first selected row in a modal view, then requeries and looks for the same
    ''' SuccessionID among the new rows to restore the selection. If it is not found, the earlier
    ''' index is used. Exceptions here are caught and not shown.
    ''' </summary>
    Public Overrides Sub Open()
        Try
            If SuccessionList.SelectedRows.Count <= 0 Then Exit Sub
            'Get what is selected
            CurrentIndex = SuccessionList.SelectedRows(0).Index
            'Get what is selected 
            Dim succession As Schema.SuccessionRow = CType(SuccessionList.SelectedRows(0).Tag, Schema.SuccessionRow)
            Dim detailForm As New SuccessionView(New Succession(succession))
            detailForm.ShowDialog()
            detailForm.Dispose()
            Refresh()
            For Each objRow As DataGridViewRow In SuccessionList.Rows
                If CType(objRow.Tag, Schema.SuccessionRow).SuccessionID = succession.SuccessionID Then CurrentIndex = objRow.Index
            Next
            ' Check to see if Clicking on list selects row zero	
            With SuccessionList
                .Rows.Item(0).Selected = False
                .Rows.Item(CurrentIndex).Selected = True
                .CurrentCell = .Rows.Item(CurrentIndex).Cells(0)
            End With
        Catch e As Exception

        End Try
    End Sub

    Public Overrides Sub Print()
        Try
            SuccessionList.Print()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' Matches GridDataBind's signature so that BeginInvoke can call it.
    ''' </summary>
    Public Delegate Sub RefreshCallback()

End Class
