''' <summary>
''' Shows role records in a grid pane and runs create, open, delete, select-all and print from
''' context menu items and double-click. Loading queues a first refresh on the message loop and
''' attaches the handlers. Each data change ends in Refresh, which builds a condition from the
''' stored filter, fetches the role table through the facade and binds it to the grid. The filter
''' string is the state shared by Reload, ApplyFilter and Refresh. Editing happens in a modal
''' RoleEditForm, after which the grid is rebound and, for Open, the edited role is selected again.
''' </summary>
Friend NotInheritable Class RoleListPane : Inherits Framework.Gui.BaseListPane

    ''' <summary>
    ''' Parameterless delegate matching RefreshView, so it can be handed to BeginInvoke.
    ''' </summary>
    Public Delegate Sub RefreshCallback()

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' The first fill of the grid starts from the Load event, not from the constructor.
        AddHandler Me.Load, AddressOf RoleList_Load
    End Sub
    Private Sub RoleList_Load(ByVal sender As Object, ByVal e As System.EventArgs)
        RefreshAsync()
    End Sub
    Public Sub RefreshAsync()
        ' The wait cursor stays until the queued RefreshView resets it.
        Me.Cursor = Cursors.WaitCursor
        ' BeginInvoke queues RefreshView on the UI message loop, so it runs after Load returns and
        ' resets the cursor after the reload.
        Me.BeginInvoke(New RefreshCallback(AddressOf RefreshView))
        ' Menu and grid handlers are attached each time this runs; Load calls it once.
        RegisterEvents()
    End Sub
    Private Sub RefreshView()
        Refresh()
        Me.Cursor = Cursors.Default
    End Sub
#Region "Pseudo - MVP Implementation"
    ''' <summary>
    ''' Holds the constraint given to Reload. Empty means no filter; otherwise ApplyFilter prefixes
    ''' it so Refresh can send it unchanged.
    ''' </summary>
    Dim m_Filter As String = String.Empty
#Region "Databind Workaround"
    Public Overrides Sub Databind(ByVal data As Object)
        ' The argument is not used; the grid is rebuilt from the database with the current filter.
        ApplyFilter()
    End Sub
    ''' <summary>
    ''' Example: Reload("c") stores "c", this turns it into "1=1 AND c", and Refresh sends "1=1 AND
    ''' c ORDER BY" plus the name column.
    ''' </summary>
    Private Sub ApplyFilter()
        'constraint/filter
        If m_Filter.Length > 0 Then m_Filter = "1=1 AND " & m_Filter
        'force refresh current listview per sorted column and filter if any
        RefreshView()
    End Sub
#End Region
    ''' <summary>
    ''' Replaces any previous filter; an empty string brings back the full list.
    ''' </summary>
    Public Overloads Overrides Sub Reload(ByVal constraint As String)
        m_Filter = constraint
        ApplyFilter()
    End Sub
    Public Overrides Sub Check()
        'empty
    End Sub
    Public Overrides Sub UnCheck()
        'empty
    End Sub
    Public Overrides Sub Refresh()
        Try
            Dim roles As Schema.RoleTable
            Dim facade As New Database.RoleFacade
            Dim cmd As String = "1=1"
            ' With an empty filter the condition "1=1" is sent; otherwise the stored "1=1 AND
            ' ..." clause is used. The sort by the name column is appended in both cases.
            If m_Filter.Length > 0 Then cmd = m_Filter
            cmd = cmd & " ORDER BY " & Database.Columns.Role.Name
            ' Any database error jumps to the catch, so the grid is not rebound.
            roles = facade.GetRoleTableWhere(cmd)
            Me.RoleList.DataBind(roles)
        Catch ex As Exception
            ' Load errors are only shown to the user; the pane stays open.
            MessageBox.Show(ex.Message)
        End Try
    End Sub

#End Region

#Region "Event Handlers"


    Private Sub RegisterEvents()
        AddHandler RoleList.SelectionChanged, AddressOf RoleList_SelectionChanged
        AddHandler RoleList.DoubleClick, AddressOf cmiOpen_Click

        AddHandler cmiNew.Click, AddressOf cmiNew_Click
        AddHandler cmiDelete.Click, AddressOf cmiDelete_Click
        AddHandler cmiSelectAll.Click, AddressOf cmiSelectAll_Click
        AddHandler cmiPrint.Click, AddressOf cmiPrint_Click
        AddHandler cmiOpen.Click, AddressOf cmiOpen_Click
    End Sub
    Private Sub RoleList_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        'empty
    End Sub

    Private Sub cmiNew_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        CreateNew()
    End Sub
    Private Sub cmiDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Delete()
    End Sub
    Public Overrides Sub Delete()
        Try
            ' With no selection nothing is deleted and the grid is not refreshed.
            If RoleList.SelectedRows.Count <= 0 Then Exit Sub
            Dim facade As New Database.RoleFacade
            Dim i As Integer
            Dim item As DataGridViewRow = Nothing
            For i = 0 To RoleList.SelectedRows.Count - 1
                Try
                    item = RoleList.SelectedRows(i)
                    ' Each row's Tag carries its RoleRow; a failing delete shows its message and
                    ' the loop goes on with the next row.
                    Dim role As Schema.RoleRow = CType(RoleList.SelectedRows(i).Tag, Schema.RoleRow)
                    facade.DeleteRole(role.RoleID)
                Catch ex As Exception
                    MessageBox.Show(ex.Message)
                End Try
            Next
            ' The grid is refreshed once, after all deletions.
            Me.Refresh()
        Catch ex As Exception
        End Try
    End Sub
    Private Sub cmiSelectAll_Click(ByVal sender As Object, ByVal e As EventArgs)
        SelectAll()
    End Sub
    Public Overrides Sub SelectAll()
        RoleList.SelectAll()
    End Sub
    Private Sub cmiPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            ' Printing only happens when at least one row is selected.
            If RoleList.SelectedRows.Count <= 0 Then Exit Sub
            Print()
        Catch ex As Exception
        End Try
    End Sub
    Private Sub cmiOpen_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Open()
    End Sub
    Public Overrides Sub CreateNew()
        Try
            Dim role As New Common.Business.Role
            ' The form gets a fresh Role; the grid is refreshed however the dialog closed.
            Dim detail As New RoleEditForm(role)
            detail.ShowDialog()
            detail.Dispose()
            Me.Refresh()
        Catch ex As Exception
        End Try
    End Sub
    Public Overrides Sub Open()
        Try
            If RoleList.SelectedRows.Count <= 0 Then Exit Sub
            ' Keep the position before Refresh rebinds the grid; afterwards the role is found
            ' again by its ID, as a rename may move it, and this index is the fallback.
            m_SelectedRowIndex = Me.RoleList.SelectedRows(0).Index
            Dim role As Schema.RoleRow = CType(RoleList.SelectedRows(0).Tag, Schema.RoleRow)
            ' The form edits a business Role built from the row, not the bound row itself.
            Dim detail As New RoleEditForm(New Common.Business.Role(role))
            detail.ShowDialog()
            detail.Dispose()
            Me.Refresh()
            For Each objRow As DataGridViewRow In RoleList.Rows
                If CType(objRow.Tag, Schema.RoleRow).RoleID = role.RoleID Then m_SelectedRowIndex = objRow.Index
            Next
            With RoleList
                'unselect first row
                .Rows(0).Selected = False
                ' Example: the role at index 3 is renamed so it sorts first; the loop sets the
                ' index to 0. If its ID is not found, index 3 is kept.
                .Rows(m_SelectedRowIndex).Selected = True
                .CurrentCell = .Rows(m_SelectedRowIndex).Cells(0)
            End With
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Set by Open and read only there.
    ''' </summary>
    Dim m_SelectedRowIndex As Integer = 0


    Public Overrides Sub Print()
        Try
            ' Printing is left to the grid; errors are shown in a message box.
            RoleList.Print()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
#End Region

End Class
