' Shows users in a grid loaded through Database.UserFacade with a filter kept in m_where, and
' handles new, open, delete, select-all and print from context menu items and grid double-click.
' Databind narrows the list to a bound Permission or Role, and Reload takes a caller's condition;
' both pass through Refresh_now into Refresh, which appends the name ordering and rebinds
' UserList. Loading the form runs RefreshList, which queues the first query and wires the grid and
' menu handlers. A bound permission or role is also copied into users made by CreateNew, and each
' dialog edit or delete run ends with a Refresh.
Partial Friend NotInheritable Class UserListPane

    ''' <summary>
    ''' Row index to reselect after Open reloads the grid; zero until a row has been opened.
    ''' </summary>
    Private m_selectedIndex As Integer = 0
    ''' <summary>
    ''' Set by Databind when a Permission is bound; CreateNew copies its PermissionID into new
    ''' users.
    ''' </summary>
    Private m_permission As Common.Business.Permission
    ''' <summary>
    ''' Set by Databind when a Role is bound; CreateNew copies its RoleID into new users.
    ''' </summary>
    Private m_role As Common.Business.Role
    ''' <summary>
    ''' Filter condition without ORDER BY; an empty string lists all users.
    ''' </summary>
    Private m_where As String = String.Empty

    Public Delegate Sub RefreshCallback()

    Public Sub New()

        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        AddHandler MyBase.Load, AddressOf Admin_Load
    End Sub

    Private Sub Admin_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)
        RefreshList()
    End Sub

    Public Sub RefreshList()
        Cursor = Cursors.WaitCursor
        ' BeginInvoke queues the load for the message loop, so the wait cursor is reset after the
        ' query actually runs.
        BeginInvoke(New RefreshCallback(AddressOf _Refresh))
        Initialize_Events()
    End Sub

    Private Sub _Refresh()
        Refresh()
        Cursor = Cursors.Default
    End Sub

    Public Overloads Overrides Sub Databind(ByVal obj As Object)

        ' The Role check follows, so an object matching neither type leaves m_where and both
        ' fields unchanged and the list is just queried again. Example: binding permission 3 sets
        ' m_where to "<PermissionID column> = 3".
        If TypeOf obj Is Common.Business.Permission Then
            m_permission = obj
            m_where = Database.Columns.User.PermissionID & " = " & m_permission.PermissionID.ToString
        End If

        If TypeOf obj Is Common.Business.Role Then
            m_role = obj
            m_where = Database.Columns.User.RoleID & " = " & m_role.RoleID.ToString
        End If

        Refresh_now()
    End Sub

    Private Sub Refresh_now()

        ' The caller passes a bare condition and "1=1 AND " is added here, so Refresh can use
        ' m_where as the complete filter clause.
        If m_where.Length > 0 Then m_where = "1=1 AND " & m_where
        _Refresh()

    End Sub

    ''' <summary>
    ''' The caller's text is stored as given and used as the condition part of the query once
    ''' Refresh_now has prefixed it.
    ''' </summary>
    Public Overrides Sub Reload(ByVal where As String)
        m_where = where
        Refresh_now()
    End Sub

    Public Overrides Sub Check()

    End Sub

    Public Overrides Sub UnCheck()

    End Sub

    Public Overloads Overrides Sub Refresh()

        Try

            Dim users As Schema.UserTable
            Dim usersController As Database.UserFacade = New Database.UserFacade()

            ' Used only when no filter is set; otherwise m_where replaces it. Example: binding
            ' permission 3 gives "1=1 AND <PermissionID column> = 3 ORDER BY <Name column>".
            Dim where = "1=1 "

            If m_where.Length > 0 Then
                where = m_where
            End If

            where &= " ORDER BY " & Database.Columns.User.Name

            'get the users from the database
            users = usersController.GetUserTableWhere(where)

            'add the users to the user interface 
            Me.UserList.DataBind(users)

        Catch ex As Exception
            ' Any failure while querying or binding is shown in a message box instead of reaching
            ' the caller.
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    Private Sub Initialize_Events()
        AddHandler UserList.SelectionChanged, AddressOf Admin_SelectionChanged
        AddHandler UserList.DoubleClick, AddressOf cmiOpen_Click

        AddHandler cmiNew.Click, AddressOf cmiNew_Click
        AddHandler cmiDelete.Click, AddressOf cmiDelete_Click
        AddHandler cmiSelectAll.Click, AddressOf cmiSelectAll_Click
        AddHandler cmiPrint.Click, AddressOf cmiPrint_Click
        AddHandler cmiOpen.Click, AddressOf cmiOpen_Click
    End Sub

    Private Sub Admin_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub cmiNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        CreateNew()
    End Sub

    Private Sub cmiDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Delete()
    End Sub

    Public Overrides Sub Delete()

        Try
            ' With nothing selected, nothing is deleted and no reload happens.
            If UserList.SelectedRows.Count <= 0 Then
                Exit Sub
            End If

            Dim Usercontroller As Database.UserFacade = New Database.UserFacade

            Dim i As Integer = 0
            Dim row As DataGridViewRow = Nothing

            For i = 0 To UserList.SelectedRows.Count - 1
                ' A failure on one row is shown here and the remaining selected rows are still
                ' processed.
                Try
                    row = UserList.SelectedRows(i)
                    ' Each grid row carries its Schema.UserRow in Tag, which supplies the ID to
                    ' delete.
                    Dim User As Schema.UserRow = CType(UserList.SelectedRows(i).Tag(), Schema.UserRow)

                    ' UserID 1 is protected; reaching it ends the loop, so selected rows after it
                    ' are not deleted, while rows before it already were.
                    If User.UserID = 1 Then
                        Dim message As String = "The 'Admin' user can not be deleted!"
                        MessageBox.Show(message, "Delete", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Exit For
                    End If

                    ' Delete the User/Person 
                    Usercontroller.DeleteUser(User.UserID)

                Catch ex As Exception
                    MessageBox.Show(ex.Message)

                End Try
            Next

            ' Reload once after the loop so deleted users leave the grid; errors outside the
            ' per-row handler are dropped silently.
            Refresh()

        Catch ex As Exception
        End Try

    End Sub

    Private Sub cmiSelectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        SelectAll()
    End Sub

    Public Overrides Sub SelectAll()
        UserList.SelectAll()
    End Sub

    Private Sub cmiPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            ' Printing is skipped when no rows are selected; Print itself hands the work to the
            ' grid.
            If UserList.SelectedRows.Count <= 0 Then
                Exit Sub
            End If

            Print()

        Catch ex As Exception
        End Try

    End Sub

    Private Sub cmiOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Open()
    End Sub

    Public Overrides Sub CreateNew()

        Try

            ' The new user is prefilled with the bound permission or role so it matches the
            ' current filter.
            Dim U As Common.Business.User = New Common.Business.User

            If Not m_permission Is Nothing Then
                U.PermissionID = m_permission.PermissionID
            End If

            If Not m_role Is Nothing Then
                U.RoleID = m_role.RoleID
            End If

            Dim userForm As New UserForm(U)
            ' The dialog is modal, so the Refresh below runs only after it closes.
            userForm.ShowDialog()
            userForm.Dispose()

            Refresh()

        Catch ex As Exception
        End Try

    End Sub

    Public Overrides Sub Open()

        Try

            Dim userForm As UserForm

            If UserList.SelectedRows.Count <= 0 Then
                Exit Sub
            End If

            ' Only the first selected row is opened.
            m_selectedIndex = UserList.SelectedRows(0).Index
            Dim userrow As Schema.UserRow = CType(UserList.SelectedRows(0).Tag, Schema.UserRow)
            userForm = New UserForm(New Common.Business.User(userrow))

            userForm.ShowDialog()
            userForm.Dispose()


            Refresh()
            ' Refresh rebuilds the rows, so the opened user is found again by UserID; if no row
            ' matches, the old index is kept.
            For Each objRow As DataGridViewRow In UserList.Rows
                If CType(objRow.Tag, Schema.UserRow).UserID = userrow.UserID Then m_selectedIndex = objRow.Index
            Next

            With UserList
                ' Row 0 is unselected before the edited user's row is selected and made current.
                .Rows(0).Selected = False
                .Rows(m_selectedIndex).Selected = True
                .CurrentCell = .Rows(m_selectedIndex).Cells(0)
            End With

        Catch ex As Exception
        End Try

    End Sub

    Public Overrides Sub Print()
        Try
            UserList.Print()

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub


End Class
