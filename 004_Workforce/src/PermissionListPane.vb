Imports Common

Imports Schema
Imports Database

Friend Class PermissionListPane
    Inherits Framework.Gui.BaseListPane

    ''' <summary>
    ''' Row index to reselect after Open returns from the details form.
    ''' </summary>
    Private selectedRowIndex As Integer = 0
    ''' <summary>
    ''' WHERE text built by Reload; empty means every permission is listed.
    ''' </summary>
    Private _customCriteria As String = String.Empty

#Region "Constructor"

    Public Sub New()
        MyBase.New()

        '  Instantiate Component
        InitializeComponent()

        '  Add Handlers
        AddHandler Load, New EventHandler(AddressOf Me.HandleLoadEvent)

    End Sub

    Private Sub HandleLoadEvent(ByVal sender As Object, ByVal e As System.EventArgs)

        '  Initialize
        Me.LoadData()

    End Sub

    ''' <summary>
    ''' The binding is queued with BeginInvoke, so it runs after the Load handler returns while the
    ''' wait cursor is already showing. Each call adds the event handlers again, so a second call
    ''' makes each event run its handler twice.
    ''' </summary>
    Public Sub LoadData()

        '  Show Wait Cursor
        Me.Cursor = Cursors.WaitCursor

        '  Start Delegate
        Me.BeginInvoke(New RefreshCallback(AddressOf Me.InitializeBinding))

        '  Add Handlers
        Me.AddEventHandlers()

    End Sub

    ''' <summary>
    ''' Rebinds the grid and then restores the cursor set by LoadData.
    ''' </summary>
    Private Sub InitializeBinding()

        '  Call Databind
        Me.Refresh()

        '  Show Regular Cursor
        Me.Cursor = Cursors.Default

    End Sub

#End Region

#Region "Overrides"

    '  Bind Child List Control
    Public Overrides Sub Databind(ByVal data As Object)

        ' The data argument is not used; the grid is reloaded from the database through Refresh.
        BindData()

    End Sub

    Private Sub BindData()

        InitializeBinding()

    End Sub

    '   Override Reload With Customized
    Public Overrides Sub Reload(ByVal customCriteria As String)

        '  Set Custom Criteria
        _customCriteria = customCriteria

        '  Redefine
        If _customCriteria.Length > 0 Then _customCriteria = Columns.Permission.Name & Parameters.Like & _customCriteria

        '  Databind
        BindData()

    End Sub

    '  Not Implemented
    Public Overrides Sub Check()

    End Sub
    Public Overrides Sub UnCheck()

    End Sub

    '  Refresh Control
    Public Overrides Sub Refresh()

        Try

            Dim permissionTable As PermissionTable
            Dim facade As New PermissionFacade

            ' With no custom criteria, "1=1" matches every row so the query still has a valid
            ' WHERE. Either way the name sort is appended, giving "1=1 ORDER BY" plus the name
            ' column.
            Dim criteria As String = "1=1"

            '  Get Customized Criteria
            If _customCriteria.Length > 0 Then

                '  Redefine
                criteria = _customCriteria

            End If

            '  Sort
            criteria += " ORDER BY " + Columns.Permission.Name

            ' A criteria from Reload is the permission name column, Parameters.Like and the given
            ' text joined as they stand.
            permissionTable = facade.GetPermissionTableWhere(criteria)

            '  Bind To List
            PermissionList.DataBind(permissionTable)

        Catch ex As Exception
            ' A load failure is shown to the user, and DataBind is skipped, so the grid keeps its
            ' previous rows.
            MessageBox.Show(ex.Message)
        End Try

    End Sub

#End Region


#Region "Events"

    ''' <summary>
    ''' Wires the grid and context-menu items; double-clicking the grid opens the selected record
    ''' just as the Open item does.
    ''' </summary>
    Private Sub AddEventHandlers()

        '  Add Grid Handler
        AddHandler PermissionList.SelectionChanged, AddressOf PermissionList_SelectionChanged
        AddHandler PermissionList.DoubleClick, AddressOf cmiOpen_Click
        AddHandler cmiNew.Click, AddressOf cmiNew_Click
        AddHandler cmiDelete.Click, AddressOf cmiDelete_Click
        AddHandler cmiSelectAll.Click, AddressOf cmiSelectAll_Click
        AddHandler cmiPrint.Click, AddressOf cmiPrint_Click
        AddHandler cmiOpen.Click, AddressOf cmiOpen_Click
    End Sub

    Private Sub PermissionList_SelectionChanged(ByVal sender As System.Object, _
                                                      ByVal e As System.EventArgs)

    End Sub

    Private Sub cmiNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        '  Create New
        CreateNew()

    End Sub

    Private Sub cmiDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        '  Delete Record(s) Selected
        Delete()

    End Sub

    ''' <summary>
    ''' Deletes each selected permission by the PermissionID of its row's Tag, then reloads the grid
    ''' once. Nothing happens when no row is selected.
    ''' </summary>
    Public Overrides Sub Delete()

        Try

            '  Make Sure We Have At Least One Selected
            If PermissionList.SelectedRows.Count <= 0 Then
                Exit Sub
            End If

            Dim permissionFacade As New PermissionFacade
            Dim index As Integer

            Dim row As DataGridViewRow = Nothing

            '  All Selected
            For index = 0 To PermissionList.SelectedRows.Count - 1

                ' Each deletion has its own handler, so a failed record shows its message and the
                ' loop goes on to the next.
                Try

                    '  Get Selected Row
                    row = PermissionList.SelectedRows(index)

                    '  Get Record
                    Dim record As PermissionRow = _
                        CType(PermissionList.SelectedRows(index).Tag, PermissionRow)

                    '  Delete
                    permissionFacade.DeletePermission(record.PermissionID)

                Catch ex As Exception
                    MessageBox.Show(ex.Message)
                End Try

            Next


            ' Reloading after the loop drops the deleted rows; an error outside the inner handler
            ' ends the method silently.
            Refresh()

        Catch ex As Exception
            Return
        End Try

    End Sub


    Private Sub cmiSelectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        '  Call Select All
        SelectAll()

    End Sub

    '  Implemented
    Public Overrides Sub SelectAll()

        Me.PermissionList.SelectAll()

    End Sub

    Private Sub cmiPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Try
            ' Print runs only when at least one row is selected; errors here are ignored.
            If PermissionList.SelectedRows.Count <= 0 Then
                Exit Sub
            End If

            '  Call Print
            Print()

        Catch ex As Exception
        End Try

    End Sub

    Private Sub cmiOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        '  Open Selected
        Open()

    End Sub

#End Region

#Region "Actions"

    Public Overrides Sub CreateNew()

        Try

            '  Create New Permission
            Dim permission As New Common.Business.Permission

            ' The form gets a new Permission. The grid is reloaded after the dialog closes,
            ' whatever its result, so a saved record appears.
            Dim permissionForm As New PermissionForm(permission)

            '  Open As Dialog
            permissionForm.ShowDialog()
            permissionForm.Dispose()

            '  Refresh
            Me.Refresh()

        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Opens the first selected row in the details form, reloads the grid, then moves the selection
    ''' back to the same record.
    ''' </summary>
    Public Overrides Sub Open()

        Try
            '  Get Selected
            If PermissionList.SelectedRows.Count <= 0 Then
                Exit Sub
            End If

            'capture the index of the row that was selected so that once we get back
            'from the details form, we can set focus back on the selected record
            selectedRowIndex = PermissionList.SelectedRows(0).Index()
            '  Get Permission Object
            Dim record As PermissionRow = _
                  CType(PermissionList.SelectedRows(0).Tag, PermissionRow)

            '  Display Details
            Dim permissionForm As New PermissionForm(New Common.Business.Permission(record))

            '  Open As Dialog
            permissionForm.ShowDialog()
            permissionForm.Dispose()

            '  Refresh
            Me.Refresh()
            ' Reloading can change row order, since rows are sorted by name, so the record is
            ' found again by PermissionID. If it is gone, the earlier index is kept.
            For Each objRow As DataGridViewRow In PermissionList.Rows
                If CType(objRow.Tag, PermissionRow).PermissionID = record.PermissionID Then selectedRowIndex = objRow.Index
            Next

            ' Row 0's selection is cleared first. If the kept index is past the end of the
            ' reloaded list, the exception is caught and the method returns silently.
            With PermissionList
                '  Disable Selection
                .Rows(0).Selected = False
                .Rows(selectedRowIndex).Selected = True

                .CurrentCell = .Rows(selectedRowIndex).Cells(0)
            End With

        Catch ex As Exception
            Return
        End Try

    End Sub


    Public Overrides Sub Print()

        Try

            '  Call Print
            PermissionList.Print()

        Catch ex As Exception
            ' Printing errors are shown in a message box and the pane stays as it was.
            MessageBox.Show(ex.Message)
            '  Leave
        End Try

    End Sub

#End Region

    ''' <summary>
    ''' Signature used by LoadData to queue InitializeBinding through BeginInvoke.
    ''' </summary>
    Public Delegate Sub RefreshCallback()

End Class
