' Shows counties in a grid. The rows come from the county facade, filtered by an optional where
' clause and sorted by county name. On load, a refresh is queued and the grid and context-menu
' events are wired. Menu clicks and double-clicks then go to the overridden new, open, delete,
' select-all and print operations, and those that change data call Refresh after the dialog closes
' or the deletes finish. The stored where clause is set by Reload and read by ApplyFilter and
' Refresh, and it decides which counties appear.
Partial Friend NotInheritable Class CountyListPane
    Inherits Framework.Gui.BaseListPane

    ''' <summary>
    ''' Grid row index that Open selects again after its dialog closes; starts at zero.
    ''' </summary>
    Private mintSelectedIndex As Integer = 0
    ''' <summary>
    ''' Filter condition without any ORDER BY; empty means no filtering.
    ''' </summary>
    Private mstrWhereClause As String = String.Empty

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        AddHandler Me.Load, AddressOf CountyListPane_Load

    End Sub

#Region "Form Event Handlers"

    Private Sub CountyListPane_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ShowWaitAndRefresh()

    End Sub

#End Region


    Public Sub ShowWaitAndRefresh()

        Cursor = Cursors.WaitCursor
        ' The refresh is queued to run after Load returns, and the wait cursor is restored
        ' once the data loads.
        BeginInvoke(New RefreshCallback(AddressOf UpdateView))
        EventHook()

    End Sub

    ''' <summary>
    ''' Resets the cursor even when loading fails, because Refresh catches and reports its own
    ''' errors.
    ''' </summary>
    Private Sub UpdateView()

        Refresh()
        Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' The passed object is ignored; the grid reloads using the current where clause.
    ''' </summary>
    Public Overloads Overrides Sub Databind(ByVal objData As Object)

        ApplyFilter()

    End Sub

    ''' <summary>
    ''' Adds the "1 = 1 AND " prefix only once. For example, "Name LIKE 'A%'" becomes "1 = 1 AND
    ''' Name LIKE 'A%'", and a later call sees the prefix and leaves it alone. An empty clause stays
    ''' empty.
    ''' </summary>
    Private Sub ApplyFilter()

        If mstrWhereClause.Length > 0 AndAlso Not mstrWhereClause.StartsWith("1 = 1 AND ") Then
            mstrWhereClause = "1 = 1 AND " & mstrWhereClause
        End If
        UpdateView()

    End Sub

    ''' <summary>
    ''' Replaces the filter completely and reloads at once, without the wait cursor.
    ''' </summary>
    Overrides Sub Reload(ByVal WhereClause As String)

        mstrWhereClause = WhereClause
        ApplyFilter()

    End Sub

    Overrides Sub Check()

    End Sub

    Overrides Sub UnCheck()

    End Sub

    Public Overrides Sub Refresh()

        Try

            Dim cf As New Database.CountyFacade
            Dim tblCounties As Schema.CountyTable
            ' An empty filter gives "1 = 1 ORDER BY" plus the county name column, so ORDER BY
            ' always follows a condition.
            Dim strWhere As String = "1 = 1"
            If mstrWhereClause.Length > 0 Then strWhere = mstrWhereClause
            strWhere &= " ORDER BY " & Database.Columns.County.Name
            tblCounties = cf.GetCountyTableWhere(strWhere)
            CountyList.DataBind(tblCounties)

        Catch ex As Exception
            ' The error is shown rather than rethrown, so callers carry on, for example with
            ' resetting the cursor.
            MessageBox.Show(ex.Message)

        End Try

    End Sub

    Private Sub EventHook()

        ' Hook the grids SelectionChanged event to OnSelect
        AddHandler CountyList.SelectionChanged, AddressOf OnSelect

        ' Hook the DoubleClick events up
        AddHandler CountyList.DoubleClick, AddressOf OnDoubleClick

        AddHandler cmiNew.Click, AddressOf Me.OnNew
        AddHandler cmiDelete.Click, AddressOf Me.OnDelete
        AddHandler cmiSelectAll.Click, AddressOf Me.cmiSelectAll_Click
        AddHandler cmiPrint.Click, AddressOf Me.cmiPrint_Click
        ' Open from the menu shares the double-click handler.
        AddHandler cmiOpen.Click, AddressOf Me.OnDoubleClick

    End Sub

    Private Sub OnSelect(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub OnNew(ByVal sender As Object, ByVal e As EventArgs)

        CreateNew()

    End Sub

    Private Sub OnDelete(ByVal sender As Object, ByVal e As EventArgs)

        Delete()

    End Sub

    ''' <summary>Overridden to delete the selected</summary>
    Public Overrides Sub Delete()

        Try

            If CountyList.SelectedRows.Count <= 0 Then Return
            Dim cf As New Database.CountyFacade
            Dim intCount As Integer
            Dim row As DataGridViewRow = Nothing
            ' Each selected county is deleted on its own; when one fails, a message is shown and
            ' the loop moves on to the rest. The row Tag holds the bound CountyRow.
            For intCount = 0 To CountyList.SelectedRows.Count - 1
                Try
                    row = CountyList.SelectedRows(intCount)
                    Dim drow As Schema.CountyRow = CountyList.SelectedRows(intCount).Tag
                    cf.DeleteCounty(drow.CountyID)
                Catch ex As Exception
                    MessageBox.Show(ex.Message)

                End Try
            Next
            Refresh()

        Catch ex As Exception

        End Try

    End Sub


    Private Sub cmiSelectAll_Click(ByVal sender As Object, ByVal e As System.EventArgs)

        SelectAll()

    End Sub

    ''' <summary>Overridden to select all row in the listview control</summary>
    Public Overrides Sub SelectAll()

        CountyList.SelectAll()

    End Sub

    Private Sub cmiPrint_Click(ByVal sender As Object, ByVal e As EventArgs)

        Try

            ' Printing is skipped unless at least one row is selected.
            If CountyList.SelectedRows.Count <= 0 Then Return

            ' Print it
            Print()

        Catch ex As Exception

        End Try

    End Sub

    Private Sub OnDoubleClick(ByVal sender As Object, ByVal e As EventArgs)

        Open()

    End Sub

    Public Overrides Sub CreateNew()
        ' Get a new county object and create a new editor
        Try

            Dim bo As New Common.Business.County()
            Dim dlg As New CountyForm(bo)
            dlg.ShowDialog()
            dlg.Dispose()
            ' The reload after the modal dialog closes makes a saved county appear in the grid.
            Refresh()

        Catch ex As Exception

        End Try
    End Sub

    Public Overrides Sub Open()

        ' Open the currently selected county object
        Try

            If CountyList.SelectedRows.Count <= 0 Then Return
            ' Selection is restored by county ID, as a renamed county may sort elsewhere, else by
            ' position; a shorter list makes the later lookup throw, which is swallowed.
            mintSelectedIndex = CountyList.SelectedRows(0).Index
            ' The row is taken before Refresh, because the rebind replaces the grid rows.
            Dim drow As Schema.CountyRow = CountyList.SelectedRows(0).Tag
            Dim dlg As New CountyForm(New Common.Business.County(drow))
            dlg.ShowDialog()
            dlg.Dispose()
            Refresh()
            ' Finds the edited county's new position by ID after the reload.
            For Each objRow As DataGridViewRow In CountyList.Rows
                If CType(objRow.Tag, Schema.CountyRow).CountyID = drow.CountyID Then mintSelectedIndex = objRow.Index
            Next

            With CountyList
                ' Row 0 is deselected and the restored row is selected. Making its first cell
                ' current moves the grid to it.
                .Rows(0).Selected = False
                .Rows(mintSelectedIndex).Selected = True
                .CurrentCell = .Rows(mintSelectedIndex).Cells(0)

            End With

        Catch ex As Exception


        End Try

    End Sub

    Public Overrides Sub Print()

        Try

            CountyList.Print()

        Catch ex As Exception
            MessageBox.Show(ex.Message)

        End Try

    End Sub

    ''' <summary>
    ''' Takes no arguments, matching UpdateView so BeginInvoke can queue it.
    ''' </summary>
    Public Delegate Sub RefreshCallback()

End Class
