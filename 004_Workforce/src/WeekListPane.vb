' A list pane that shows weeks in a grid and lets the user create, open, delete, select all and
' print them. Form Load calls LoadData, which queues RefreshList and calls Wire to hook the grid
' and context-menu events. Rows come from WeekFacade.GetWeekTableWhere, using a condition built
' from the stored _where filter and sorted by week name. Reload and Databind rebuild that filter
' before reloading. Create, open and delete each end with Refresh, so the grid shows the database
' state after the change.
Partial Friend NotInheritable Class WeekListPane
    Inherits Framework.Gui.BaseListPane
    ''' <summary>
    ''' Grid position of the row being opened. After the reload it is replaced by the position of
    ''' the row with the same WeekID.
    ''' </summary>
    Dim SelectedRowIndex As Integer = 0
    ''' <summary>
    ''' SQL fragment appended after " 1=1". An empty value means every week is listed.
    ''' </summary>
    Dim _where As String = String.Empty

    Public Sub New()
        MyBase.New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call
        AddHandler Me.Load, AddressOf OnFormLoad
    End Sub

    Private Sub OnFormLoad(ByVal sender As Object, ByVal e As System.EventArgs)
        LoadData()
    End Sub

    Public Sub LoadData()
        Cursor = Cursors.WaitCursor
        ' BeginInvoke queues the grid load to run after Load returns, so the wait cursor is
        ' restored once the query has run.
        Me.BeginInvoke(New ReloadCallback(AddressOf RefreshList))
        Wire()
    End Sub

    Public Delegate Sub ReloadCallback()

    Private Sub RefreshList()
        Refresh()
        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' The passed object is ignored; the grid is rebuilt from the current _where.
    ''' </summary>
    Public Overloads Overrides Sub Databind(ByVal obj As Object)
        RefreshDataGrid()
    End Sub

    Private Sub RefreshDataGrid()
        ' A bare value becomes a company filter: "7" turns into " AND CompanyID = 7". The result
        ' starts with " AND ", so later calls leave it alone, and a caller's own " AND ..." clause
        ' passes through unchanged.
        If _where.Length > 0 AndAlso Not _where.StartsWith(" AND ") Then _where = " AND CompanyID = " & _where

        RefreshList()
    End Sub

    Public Overrides Sub Reload(ByVal where As String)
        _where = where
        RefreshDataGrid()
    End Sub

    Public Overrides Sub Check()

    End Sub

    Public Overrides Sub UnCheck()

    End Sub

    ''' <summary>
    ''' With no filter the condition is " 1=1", giving " 1=1 Order by " plus the week name column;
    ''' _where is appended to it verbatim as SQL text.
    ''' </summary>
    Public Overrides Sub Refresh()
        Try
            Dim fac As New Database.WeekFacade
            Dim condition As String = " 1=1"
            If (_where.Length > 0) Then
                condition = condition & _where
            End If
            condition = condition & " Order by " + Database.Columns.Week.Name

            ' If the query or bind fails, the message is shown and the grid keeps its previous
            ' rows.
            Dim _listTable As Schema.WeekTable = fac.GetWeekTableWhere(condition)

            WeekList.DataBind(_listTable)
        Catch ex As Exception
            MessageBox.Show(ex.Message)

        End Try
    End Sub

    Private Sub Wire()
        AddHandler WeekList.SelectionChanged, AddressOf OnRowSelected
        AddHandler WeekList.DoubleClick, AddressOf OnOpen

        AddHandler cmiNew.Click, AddressOf OnCreateNew
        AddHandler cmiDelete.Click, AddressOf OnDelete
        AddHandler cmiSelectAll.Click, AddressOf OnSelectAll
        AddHandler cmiPrint.Click, AddressOf OnPrint
        AddHandler cmiOpen.Click, AddressOf OnOpen

    End Sub

    Private Sub OnRowSelected(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    Private Sub OnCreateNew(ByVal sender As Object, ByVal e As EventArgs)
        CreateNew()
    End Sub

    Private Sub OnDelete(ByVal sender As Object, ByVal e As EventArgs)
        Delete()
    End Sub

    Public Overrides Sub Delete()
        Try
            If WeekList.SelectedRows.Count <= 0 Then
                Return
            End If

            Dim fac As New Database.WeekFacade
            Dim i As Integer
            Dim row As DataGridViewRow = Nothing
            ' Each selected row's Tag is read as a WeekRow and deleted by WeekID. A failure on one
            ' row shows its message, and the loop goes on with the rest. The grid is refreshed
            ' once, after all rows are tried.
            For i = 0 To WeekList.SelectedRows.Count - 1
                Try

                    row = WeekList.SelectedRows.Item(i)
                    Dim obj As Schema.WeekRow = WeekList.SelectedRows.Item(i).Tag
                    fac.DeleteWeek(obj.WeekID)


                Catch ex As Exception
                    MessageBox.Show(ex.Message)

                End Try
            Next

            Refresh()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub OnSelectAll(ByVal sender As Object, ByVal e As EventArgs)
        SelectAll()
    End Sub

    Public Overrides Sub SelectAll()
        WeekList.SelectAll()
    End Sub

    Private Sub OnPrint(ByVal sender As Object, ByVal e As EventArgs)
        Try
            ' Printing needs at least one selected row. Any exception is swallowed without a
            ' message.
            If WeekList.SelectedRows.Count <= 0 Then
                Return
            End If
            Print()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub OnOpen(ByVal sender As Object, ByVal e As EventArgs)
        Open()
    End Sub

    Public Overrides Sub CreateNew()
        Try
            ' A new, empty Week is edited in a modal WeekForm. The dialog is disposed, and the
            ' list is then reloaded whatever the dialog returned.
            Dim week As New Common.Business.Week


            Dim window As WeekForm = New WeekForm(week)
            window.ShowDialog()
            window.Dispose()
            Refresh()

        Catch ex As Exception
        End Try

    End Sub

    Public Overrides Sub Open()
        Try
            If WeekList.SelectedRows.Count <= 0 Then
                Return
            End If

            ' Selection is restored by WeekID, so a rename that moves the week in name order
            ' keeps it selected; the position is used when the week is gone.
            SelectedRowIndex = WeekList.SelectedRows(0).Index

            Dim vo As Schema.WeekRow = WeekList.SelectedRows.Item(0).Tag

            ' The selected row's WeekRow seeds the business Week that the modal form edits.
            Dim week As New Common.Business.Week(vo)
            Dim window As New WeekForm(week)
            window.ShowDialog()
            window.Dispose()
            Refresh()
            For Each objRow As DataGridViewRow In WeekList.Rows
                If CType(objRow.Tag, Schema.WeekRow).WeekID = vo.WeekID Then SelectedRowIndex = objRow.Index
            Next
            ' Row 0 is deselected first. CurrentCell is then moved to the restored row's first
            ' cell, so the current-row marker matches the selection.
            WeekList.Rows(0).Selected = False
            WeekList.Rows(SelectedRowIndex).Selected = True
            WeekList.CurrentCell = WeekList.Rows(SelectedRowIndex).Cells(0)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Printing is left to the grid. A failure is reported in a message box rather than swallowed.
    ''' </summary>
    Public Overrides Sub Print()
        Try
            WeekList.Print()
        Catch ex As Exception
            MessageBox.Show(ex.Message)

        End Try
    End Sub

End Class
