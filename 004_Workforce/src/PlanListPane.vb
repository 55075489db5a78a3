' Shows plans loaded through PlanFacade in the PlanList grid and lets the user create, open,
' delete, select all and print them. Loading the pane calls RefreshAsync, which queues Refresh on
' the UI thread and wires up the grid and context-menu handlers. Refresh builds a where clause
' from _ReloadState, sorts the rows by plan name and rebinds the grid. Reload, Delete, CreateNew
' and Open all finish by calling Refresh, so the grid always reflects the database after a change.
Imports Database
Imports Database.Columns
Imports Schema

Partial Friend Class PlanListPane
    Inherits Framework.Gui.BaseListPane

#Region "Declarations"

    ''' <summary>
    ''' Row index to reselect after Open reloads the grid; Open recomputes it by matching PlanID
    ''' after the reload.
    ''' </summary>
    Private _LastSelectedIndex As Integer = 0
    ''' <summary>
    ''' Filter clause set by Reload and kept for every later Refresh; when empty, Refresh uses "1 =
    ''' 1" and loads all plans.
    ''' </summary>
    Private _ReloadState As String = String.Empty

    Public Delegate Sub RefreshCallback()

#End Region

#Region "New Methods"

    Public Sub New()
        InitializeComponent()
        AddHandler Me.Load, AddressOf PlanListPane_Load
    End Sub

    Private Sub PlanListPane_Load(ByVal sender As Object, ByVal e As System.EventArgs)

        RefreshAsync()

    End Sub

#End Region

#Region "Private Methods"

    Public Sub RefreshAsync()

        ' The wait cursor is set first; BeginInvoke posts refresh_ to the message queue, so the
        ' cursor stays until refresh_ finishes and restores the default.
        Cursor = Cursors.WaitCursor
        BeginInvoke(New RefreshCallback(AddressOf refresh_))
        HookEvents()

    End Sub

    Private Sub refresh_()
        Refresh()
        Cursor = Cursors.Default
    End Sub

    Private Sub reload_()

        refresh_()

    End Sub

#End Region

#Region "Overrides"

    Public Overrides Sub Databind(ByVal document As Object)

        reload_()

    End Sub

    Public Overrides Sub Reload(ByVal state As String)

        ' reload passed state
        _ReloadState = state
        reload_()

    End Sub

    Public Overrides Sub Check()

    End Sub

    Public Overrides Sub UnCheck()


    End Sub

    Public Overrides Sub Refresh()

        Try

            Dim planTable As PlanTable
            Dim objFacade As New PlanFacade
            Dim strWhere As String = "1 = 1 "

            ' A non-empty state replaces the whole clause, so "Active = 1" becomes "Active = 1
            ' order by " followed by the Plan.Name column.
            If _ReloadState.Length > 0 Then
                strWhere = _ReloadState
            End If

            strWhere += " order by " & Plan.Name
            planTable = objFacade.GetPlanTableWhere(strWhere)
            PlanList.DataBind(planTable)


        Catch ex As Exception
            MessageBox.Show(ex.Message)

        End Try

    End Sub

#End Region

#Region "Hook Private Events"

    Private Sub HookEvents()


        AddHandler PlanList.SelectionChanged, AddressOf PlanList_SelectionChanged
        AddHandler PlanList.DoubleClick, AddressOf PlanList_DoubleClick
        AddHandler cmiNew.Click, AddressOf cmiNew_Click
        AddHandler cmiDelete.Click, AddressOf cmiDelete_Click
        AddHandler cmiSelectAll.Click, AddressOf cmiSelectAll_Click
        AddHandler cmiPrint.Click, AddressOf cmiPrint_Click
        ' The Open menu item reuses the double-click handler, so both paths go through Open.
        AddHandler cmiOpen.Click, AddressOf PlanList_DoubleClick

    End Sub

#End Region

#Region "Private Events"

    Private Sub PlanList_SelectionChanged(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub cmiNew_Click(ByVal sender As Object, ByVal e As EventArgs)
        CreateNew()
    End Sub

    Private Sub cmiDelete_Click(ByVal sender As Object, ByVal e As EventArgs)
        Delete()
    End Sub

    Public Overrides Sub Delete()

        Try
            ' With no selection it returns at once and skips the reload.
            If PlanList.SelectedRows.Count <= 0 Then
                Return
            End If

            Dim objFacade As New PlanFacade
            Dim intX As Integer
            Dim obj As PlanRow
            Dim row As DataGridViewRow = Nothing

            For intX = 0 To PlanList.SelectedRows.Count - 1
                ' Each deletion has its own Try, so a failing row shows its message and the loop
                ' goes on to the remaining rows before the single Refresh.
                Try
                    row = PlanList.SelectedRows(intX)
                    obj = CType(PlanList.SelectedRows(intX).Tag, PlanRow)
                    objFacade.DeletePlan(obj.PlanID)
                Catch ex As Exception
                    ' try deleting remaining lookups
                    MessageBox.Show(ex.Message)
                End Try

            Next

            ' reload table
            Refresh()

        Catch ex As Exception

        End Try

    End Sub

    Private Sub cmiSelectAll_Click(ByVal sender As Object, ByVal e As EventArgs)
        SelectAll()
    End Sub


    Public Overrides Sub SelectAll()

        PlanList.SelectAll()

    End Sub

    Private Sub cmiPrint_Click(ByVal sender As Object, ByVal e As EventArgs)
        Try
            ' Print runs only when at least one row is selected.
            If PlanList.SelectedRows.Count <= 0 Then
                Return
            End If

            Print()

        Catch ex As Exception

        End Try
    End Sub

    Private Sub PlanList_DoubleClick(ByVal sender As Object, ByVal e As EventArgs)
        Open()
    End Sub
    Public Overrides Sub CreateNew()
        Try
            ' A new, empty Plan is edited in the dialog, and the grid reloads however the dialog
            ' closes.
            Dim obj As New Common.Business.Plan
            Dim frm As New PlanForm(obj)
            frm.ShowDialog()
            frm.Dispose()
            Me.Refresh()
        Catch ex As Exception

        End Try

    End Sub

    Public Overrides Sub Open()

        Try
            If PlanList.SelectedRows.Count <= 0 Then
                Return
            End If

            ' This is saved before Refresh because rebinding can change row order.
            _LastSelectedIndex = PlanList.SelectedRows(0).Index

            ' get plan row
            Dim row As PlanRow = CType(PlanList.SelectedRows(0).Tag, PlanRow)

            ' open form
            Dim frm As New PlanForm(New Common.Business.Plan(row))
            frm.ShowDialog()
            frm.Dispose()

            ' reload from database to reflect changes
            Refresh()
            ' Finds the opened plan's new position by PlanID; if no row matches, the index saved
            ' before the reload is kept.
            For Each objRow As DataGridViewRow In PlanList.Rows
                If CType(objRow.Tag, PlanRow).PlanID = row.PlanID Then _LastSelectedIndex = objRow.Index
            Next

            With PlanList
                ' Clears the first row's selection, then selects the remembered row and makes its
                ' first cell current; any exception here, such as from an empty grid, is swallowed
                ' by the empty Catch.
                .Rows(0).Selected = False
                .Rows(_LastSelectedIndex).Selected = True
                .CurrentCell = .Rows(_LastSelectedIndex).Cells(0)
            End With

        Catch ex As Exception

        End Try

    End Sub

    Public Overrides Sub Print()
        Try
            PlanList.Print()
        Catch ex As Exception
            MessageBox.Show(ex.Message)

        End Try
    End Sub

#End Region

End Class
