' Shows status records in a grid, optionally narrowed to one status type, and lets the user
' create, open, delete, select and print them. Loading, or calling ReloadWithWaitCursor, queues
' DoRefresh on the message loop and wires the grid and context-menu handlers. Databind and Reload
' both set the shared filter string and pass through DoDatabind to Refresh, which queries
' StatusFacade and rebinds the grid. Creating, opening and deleting each end with Refresh so the
' grid matches the database, and Open then puts the selection back on the edited row.
Imports Common
Imports Framework.Gui

Partial Friend NotInheritable Class StatusListPane
    Inherits Framework.Gui.BaseListPane

#Region " Private Data "
    ''' <summary>
    ''' Row index to reselect after Open refreshes the grid; it starts at 0 and keeps its old value
    ''' if the edited row is not found again.
    ''' </summary>
    Private lastSelectedIndex As Integer = 0
    ''' <summary>
    ''' Status type last passed to Databind, read by CreateNew; it stays Nothing until a StatusType
    ''' is bound.
    ''' </summary>
    Private Status As Common.Business.StatusType
    ''' <summary>
    ''' WHERE condition used by Refresh; an empty string means no filtering.
    ''' </summary>
    Private filter As String = String.Empty
#End Region

    Public Sub New()
        InitializeComponent()
        AddHandler Load, AddressOf StatusListPane_Load
    End Sub

    Private Sub StatusListPane_Load(ByVal sender As Object, ByVal e As System.EventArgs)
        ReloadWithWaitCursor()
    End Sub

    Public Sub ReloadWithWaitCursor()
        Me.Cursor = Cursors.WaitCursor
        ' The refresh is queued for the message loop, so it runs after this method returns, and
        ' the cursor is back to default after it.
        BeginInvoke(New RefreshCallback(AddressOf DoRefresh))
        SetEventHandlers()
    End Sub

    Private Sub DoRefresh()
        Refresh()
        Me.Cursor = Cursors.Default
    End Sub

    Public Overrides Sub Databind(ByVal item As Object)
        If TypeOf (item) Is Common.Business.StatusType Then
            Status = CType(item, Common.Business.StatusType)
            ' For a type whose StatusTypeID is 5 this gives the StatusTypeID column name followed
            ' by "=5".
            Me.filter = String.Concat(Database.Columns.Status.StatusTypeID, "=", Status.StatusTypeID.ToString())
        End If
        ' Runs even when item is not a StatusType, in which case the filter already held is used
        ' again.
        DoDatabind()
    End Sub

    Private Sub DoDatabind()
        ' Reload("X=1") leaves the filter as "1=1 AND X=1".
        If filter.Length > 0 Then filter = "1=1 AND " & filter
        DoRefresh()
    End Sub

    Public Overrides Sub Reload(ByVal filterquery As String)
        filter = filterquery
        DoDatabind()
    End Sub

    Public Overrides Sub Check()
    End Sub

    Public Overrides Sub UnCheck()
    End Sub

    Public Overrides Sub Refresh()
        Try
            Dim table1 As Schema.StatusTable
            Dim Facade As New Database.StatusFacade

            ' "1 = 1" keeps the clause valid with no filter, so the ORDER BY can always be
            ' appended; with the filter from Databind it becomes "1=1 AND <type column>=5 ORDER BY
            ' <name column>".
            Dim strWhere As String = "1 = 1"
            If filter.Length > 0 Then strWhere = filter
            strWhere += " ORDER BY " & Database.Columns.Status.Name

            table1 = Facade.GetStatusTableWhere(strWhere)
            StatusList.DataBind(table1)
        Catch ex As Exception
            ' A failed query leaves the grid as it was and shows the message.
            MessageBox.Show(ex.Message)
        End Try
    End Sub


#Region " Event Handlers "
    Private Sub SetEventHandlers()
        AddHandler StatusList.SelectionChanged, New EventHandler(AddressOf SelectionChanged)
        AddHandler StatusList.DoubleClick, New EventHandler(AddressOf Open_Click)
        AddHandler cmiNew.Click, AddressOf New_Click
        AddHandler cmiDelete.Click, AddressOf Delete_Click
        AddHandler cmiSelectAll.Click, AddressOf SelectAll_Click
        AddHandler cmiPrint.Click, AddressOf Print_Click
        AddHandler cmiOpen.Click, AddressOf Open_Click
    End Sub

    Private Sub SelectionChanged(ByVal sender As Object, ByVal e As EventArgs)

    End Sub


    Private Sub New_Click(ByVal sender As Object, ByVal e As EventArgs)
        CreateNew()
    End Sub

    Private Sub Delete_Click(ByVal sender As Object, ByVal e As EventArgs)
        Delete()
    End Sub

    Public Overrides Sub Delete()
        Try
            If StatusList.SelectedRows.Count <= 0 Then
                Exit Sub
            End If
            Dim Facade As New Database.StatusFacade
            Dim i As Integer
            Dim row As DataGridViewRow = Nothing

            ' Each selected row is deleted by the StatusID of the StatusRow in its Tag; a failure
            ' on one row is shown and the loop goes on with the others.
            For i = 0 To StatusList.SelectedRows.Count - 1
                Try
                    row = StatusList.SelectedRows(i)
                    Dim CurObj As Schema.StatusRow = CType(StatusList.SelectedRows(i).Tag, Schema.StatusRow)
                    Facade.DeleteStatus(CurObj.StatusID)
                Catch ex As Exception
                    MessageBox.Show(ex.Message)

                End Try
            Next
            ' One refresh after the loop reloads the grid once rather than once per row.
            Refresh()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub SelectAll_Click(ByVal sender As Object, ByVal e As EventArgs)
        SelectAll()
    End Sub

    Public Overrides Sub SelectAll()
        StatusList.SelectAll()
    End Sub

    Private Sub Print_Click(ByVal sender As Object, ByVal e As EventArgs)
        Try
            ' Print runs only when at least one row is selected.
            If StatusList.SelectedRows.Count <= 0 Then
                Exit Sub
            End If
            Print()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Open_Click(ByVal sender As Object, ByVal e As EventArgs)
        Open()
    End Sub

    Public Overrides Sub CreateNew()
        Try
            Dim curObj As New Common.Business.Status
            ' The bound type's ID is copied only when a type has been bound, so a record created
            ' from a filtered list belongs to the type being shown.
            If Not Me.Status Is Nothing Then
                curObj.StatusTypeID = Status.StatusTypeID
            End If
            Dim detailForm As New StatusView(curObj)
            detailForm.ShowDialog()
            detailForm.Dispose()
            Refresh()
        Catch ex As Exception
        End Try
    End Sub

    Public Overrides Sub Open()
        Try
            If StatusList.SelectedRows.Count <= 0 Then
                Exit Sub
            End If
            ' Saved before the dialog so a usable index remains if the row cannot be found after
            ' the refresh.
            lastSelectedIndex = StatusList.SelectedRows(0).Index
            Dim CurObj As Schema.StatusRow = CType(StatusList.SelectedRows(0).Tag, Schema.StatusRow)
            Dim detailForm As New StatusView(New Common.Business.Status(CurObj))
            detailForm.ShowDialog()
            detailForm.Dispose()
            Refresh()
            ' Refresh rebuilds the rows sorted by name, so the edited row is found again by
            ' StatusID rather than by its old position.
            For Each objRow As DataGridViewRow In StatusList.Rows
                If CType(objRow.Tag, Schema.StatusRow).StatusID = CurObj.StatusID Then lastSelectedIndex = objRow.Index
            Next
            With StatusList
                ' Any error here, such as an empty grid making Rows(0) fail, is caught and
                ' ignored.
                .Rows(0).Selected = False
                .Rows(lastSelectedIndex).Selected = True
                .CurrentCell = .Rows(lastSelectedIndex).Cells(0)
            End With
        Catch ex As Exception
        End Try
    End Sub

    Public Overrides Sub Print()
        Try
            StatusList.Print()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' Matches DoRefresh so BeginInvoke can queue it on the control's message loop.
    ''' </summary>
    Public Delegate Sub RefreshCallback()

End Class
