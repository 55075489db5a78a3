' A Windows Forms pane that lists status types in a grid, which it fills through StatusTypeFacade
' using a where clause and sorting by name. On Load it shows the wait cursor and posts RefreshFace
' through BeginInvoke, which runs Refresh and then restores the cursor; the same call wires the
' grid and menu handlers. Reload stores a criteria string that every later Refresh reuses until
' Reload is called again. Context-menu items and double-click route to CreateNew, Delete, Open,
' Print and SelectAll; the create, delete and open actions reload the grid afterwards.
Partial Friend NotInheritable Class StatusTypeListPane

    ''' <summary>
    ''' Row index that Open reselects after the grid reloads; it starts as the opened row's index
    ''' and moves to wherever that row's ID lands after sorting.
    ''' </summary>
    Private SelectionIndex As Integer = 0
    ''' <summary>
    ''' Empty until Reload sets it; while it is empty, Refresh queries with the always-true filter
    ''' "(1 = 1)", so every status type is listed.
    ''' </summary>
    Private CurrentCriteria As String = String.Empty

    Public Sub New()
        InitializeComponent()
        AddHandler Me.Load, AddressOf StatusTypeListPane_Load
    End Sub

    Private Sub StatusTypeListPane_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)
        RefreshWithCursor()
    End Sub

    Public Sub RefreshWithCursor()
        Me.Cursor = Cursors.WaitCursor
        ' BeginInvoke queues the reload until Load has returned, so the wait cursor is reset
        ' after the query actually runs.
        Me.BeginInvoke(New RefreshCallback(AddressOf RefreshFace))
        WireEvents()
    End Sub

    Private Sub RefreshFace()
        Me.Refresh()
        Me.Cursor = Cursors.Default
    End Sub

    Public Overrides Sub Databind(ByVal sender As Object)
        BindData()
    End Sub
    Private Sub BindData()
        RefreshFace()
    End Sub
    Public Overrides Sub Reload(ByVal criteria As String)
        ' Criteria passed to Reload go after the not-null filter, so they must start with AND or
        ' OR. For example, "AND X = 1" becomes "(Name IS NOT NULL) AND X = 1".
        CurrentCriteria = "(" & Database.Columns.StatusType.Name & " IS NOT NULL) " & criteria
        BindData()
    End Sub

    Public Overrides Sub Check()
    End Sub

    Public Overrides Sub UnCheck()
    End Sub

    Public Overrides Sub Refresh()
        Try
            Dim objects As Schema.StatusTypeTable
            Dim facade As New Database.StatusTypeFacade
            ' With no criteria the final clause is "(1 = 1)  ORDER BY Name"; after Reload("AND X =
            ' 1") it is "(Name IS NOT NULL) AND X = 1 ORDER BY Name", using the real column name.
            Dim whereClause As String = "(1 = 1) "
            If (CurrentCriteria.Length > 0) Then
                whereClause = CurrentCriteria
            End If
            whereClause += " ORDER BY " & Database.Columns.StatusType.Name
            objects = facade.GetStatusTypeTableWhere(whereClause)
            ' On any failure the message is shown and the grid keeps its previous rows.
            StatusTypeGrid.DataBind(objects)
        Catch ex As Exception
            MessageBox.Show(ex.Message)

        End Try
    End Sub

    Private Sub WireEvents()
        AddHandler StatusTypeGrid.SelectionChanged, AddressOf StatusTypeGrid_SelectionChanged
        AddHandler StatusTypeGrid.DoubleClick, AddressOf OpenItem_Click
        AddHandler NewItem.Click, AddressOf NewItem_Click
        AddHandler DeleteItem.Click, AddressOf DeleteItem_Click
        AddHandler SelectAllItem.Click, AddressOf SelectAllItem_Click
        AddHandler PrintItem.Click, AddressOf PrintItem_Click
        AddHandler OpenItem.Click, AddressOf OpenItem_Click
    End Sub

    Private Sub StatusTypeGrid_SelectionChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

#Region " Context Menu Actions "

    Private Sub NewItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        CreateNew()
    End Sub
    Private Sub DeleteItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Delete()
    End Sub
    Public Overrides Sub Delete()
        Try
            ' With no selection there is nothing to delete, and the grid is not reloaded.
            If (StatusTypeGrid.SelectedRows.Count = 0) Then Exit Sub
            Dim facade As New Database.StatusTypeFacade
            Dim index As Integer
            Dim row As DataGridViewRow = Nothing
            For index = 0 To StatusTypeGrid.SelectedRows.Count - 1
                ' Each row is deleted on its own, so a failure on one row shows its message and
                ' the loop goes on with the remaining rows; the grid reloads once after every
                ' attempt has been made.
                Try
                    row = StatusTypeGrid.SelectedRows(index)
                    Dim obj As Schema.StatusTypeRow = StatusTypeGrid.SelectedRows(index).Tag
                    facade.DeleteStatusType(obj.StatusTypeID)
                Catch ex As Exception
                    MessageBox.Show(ex.Message)
                End Try
            Next index
            Refresh()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub SelectAllItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        SelectAll()
    End Sub
    Public Overrides Sub SelectAll()
        StatusTypeGrid.SelectAll()
    End Sub

    Private Sub PrintItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            If (StatusTypeGrid.SelectedRows.Count = 0) Then Exit Sub
            Print()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub OpenItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Open()
    End Sub

#End Region

    Public Overrides Sub CreateNew()
        Try
            ' A fresh business object is edited in the dialog, and the grid is reloaded after the
            ' dialog closes whether or not anything was saved.
            Dim obj As New Common.Business.StatusType()
            Dim dialog As New StatusTypeDialog(obj)
            dialog.ShowDialog()
            dialog.Dispose()
            Refresh()
        Catch ex As Exception

        End Try

    End Sub

    Public Overrides Sub Open()
        Try
            If (StatusTypeGrid.SelectedRows.Count = 0) Then Exit Sub
            SelectionIndex = StatusTypeGrid.SelectedRows(0).Index
            Dim obj As Schema.StatusTypeRow = StatusTypeGrid.SelectedRows(0).Tag
            ' The dialog edits a business object built from the selected row's data, and the grid
            ' is reloaded after it closes so the edits appear.
            Dim dialog As New StatusTypeDialog(New Common.Business.StatusType(obj))
            dialog.ShowDialog()
            dialog.Dispose()
            Refresh()
            ' Sorting by name can move the edited row, so its new index is found by matching
            ' StatusTypeID; if no row matches, the earlier index is kept.
            For Each objRow As DataGridViewRow In StatusTypeGrid.Rows
                If CType(objRow.Tag, Schema.StatusTypeRow).StatusTypeID = obj.StatusTypeID Then SelectionIndex = objRow.Index
            Next
            With StatusTypeGrid
                ' Select the row that they had before
                .Rows(0).Selected = False
                .Rows(SelectionIndex).Selected = True
                .CurrentCell = .Rows(SelectionIndex).Cells(0)
            End With
        Catch ex As Exception

        End Try
    End Sub

    Public Overrides Sub Print()
        Try
            ' From the menu, Print is reached only when rows are selected; any failure is shown as
            ' a message.
            StatusTypeGrid.Print()
        Catch ex As Exception
            MessageBox.Show(ex.Message)

        End Try
    End Sub

    Public Delegate Sub RefreshCallback()

End Class
