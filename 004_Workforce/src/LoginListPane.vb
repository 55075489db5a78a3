' Lists login records in a grid and lets the user create, open, delete, select and print them
' through a context menu and double-click. A filter condition is held in _QueryString: Databind
' builds it from a bound user's ID, and Reload takes it as given. QueryBind prefixes it before
' Refresh turns it into a where clause sorted by LoginID and binds the LoginFacade result to the
' grid. Each create, edit or delete goes through LoginFacade or the LoginForm2 dialog and ends
' with another Refresh.
Imports Common
Imports Database

Friend NotInheritable Class LoginListPane
    Inherits Framework.Gui.BaseListPane

#Region " SECTION 0: Class Data "

    ''' <summary>
    ''' Index of the row that Open reselects after the grid is refetched; only Open sets it.
    ''' </summary>
    Private _LastRowIndex As Integer = 0
    ''' <summary>
    ''' Set only by Databind; CreateNew presets new logins to this user's ID when it is not Nothing.
    ''' </summary>
    Private _User As Common.Business.User
    ''' <summary>
    ''' Empty means no filter; after QueryBind it carries the 1=1 AND prefix, and Refresh uses it as
    ''' the whole where condition.
    ''' </summary>
    Private _QueryString As String = String.Empty

    ''' <summary>
    ''' Lets ReloadGrid pass DoRefresh to BeginInvoke.
    ''' </summary>
    Public Delegate Sub RefreshHandler()

#End Region

#Region " SECTION 1: Class Autoplug Code  "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        AddHandler MyBase.Load, AddressOf LoginListPane_Load
    End Sub

#End Region

#Region " SECTION 2: Class Control Events "

    Private Sub LoginListPane_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ReloadGrid()
    End Sub
    Public Sub ReloadGrid()
        Me.Cursor = Cursors.WaitCursor
        ' The refresh is queued on the message loop, so it runs after this method returns and
        ' DoRefresh resets the wait cursor after it.
        Me.BeginInvoke(New RefreshHandler(AddressOf DoRefresh))
        AttachContextMenu()
    End Sub
    Private Sub DoRefresh()
        Refresh()
        Me.Cursor = Cursors.Default
    End Sub

#End Region

#Region " SECTION 3: Class Public Methods "

    Public Overrides Sub Databind(ByVal data As Object)
        ' Any other data leaves the current user and filter as they are and only reruns QueryBind.
        If TypeOf (data) Is Common.Business.User Then
            _User = CType(data, Common.Business.User)
            ' Joins the UserID column, the equality operator and the user's ID into a bare
            ' condition.
            _QueryString = Columns.Login.UserID & Parameters.Equal & _User.UserID.ToString
        End If
        QueryBind()
    End Sub
    Private Sub QueryBind()
        ' _QueryString must hold only a bare condition here, and is then replaced by the full
        ' condition.
        If _QueryString.Length > 0 Then _QueryString = "1=1 AND " & _QueryString
        DoRefresh()
    End Sub
    ''' <summary>
    ''' data is taken as a bare condition with no prefix; an empty string removes the filter.
    ''' </summary>
    Public Overrides Sub Reload(ByVal data As String)
        _QueryString = data
        QueryBind()
    End Sub
    Public Overrides Sub Check()
    End Sub
    Public Overrides Sub UnCheck()
    End Sub
    Public Overrides Sub Refresh()
        Try
            Dim Detail As Schema.LoginTable
            Dim facade As New LoginFacade
            ' 1=1 always holds, so with no filter every login is fetched.
            Dim whereStatment As String = "1=1"

            If _QueryString.Length > 0 Then
                whereStatment = _QueryString
            End If

            ' Ordering by LoginID returns rows in the same order on each fetch, which lets Open
            ' reselect a row by its index.
            whereStatment = whereStatment & Parameters.OrderBy & Columns.Login.LoginID

            Detail = facade.GetLoginTableWhere(whereStatment)
            LoginList.DataBind(Detail)


        Catch ex As Exception
            ' Any failure in fetching or binding is shown to the user rather than raised.
            MessageBox.Show(ex.Message)

        End Try
    End Sub

#End Region

#Region " SECTION 4: Class Private Methods "

    Private Sub AttachContextMenu()
        AddHandler LoginList.SelectionChanged, AddressOf LoginList_SelectionChanged
        AddHandler LoginList.DoubleClick, AddressOf cmiOpen_Click
        AddHandler cmiNew.Click, AddressOf cmiNew_Click
        AddHandler cmiDelete.Click, AddressOf cmiDelete_Click
        AddHandler cmiSelectAll.Click, AddressOf cmiSelectAll_Click
        AddHandler cmiPrint.Click, AddressOf cmiPrint_Click
        AddHandler cmiOpen.Click, AddressOf cmiOpen_Click
    End Sub

    Private Sub LoginList_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub
    Private Sub cmiNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        CreateNew()
    End Sub
    Private Sub cmiDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Delete()
    End Sub

    Public Overrides Sub Delete()
        Try
            If LoginList.SelectedRows.Count <= 0 Then Return

            Dim facade As New LoginFacade
            Dim i As Integer

            Dim loginRow As DataGridViewRow = Nothing

            For i = 0 To LoginList.SelectedRows.Count - 1
                ' Each row is deleted on its own, so a failure on one row is shown and the loop
                ' goes on with the rest.
                Try
                    loginRow = LoginList.SelectedRows(i)
                    ' The row's Tag holds its LoginRow, whose LoginID names the record to delete.
                    With CType(LoginList.SelectedRows(i).Tag, Schema.LoginRow)
                        facade.DeleteLogin(.LoginID)
                    End With
                Catch ex As Exception
                    MessageBox.Show(ex.Message)
                End Try
            Next

            ' One refetch after all deletions.
            Refresh()
        Catch
        End Try
    End Sub

    Private Sub cmiSelectAll_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        SelectAll()
    End Sub
    Public Overrides Sub SelectAll()
        Me.LoginList.SelectAll()
    End Sub
    Private Sub cmiPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            ' Printing from the menu needs at least one selected row; Print itself does not check.
            If LoginList.SelectedRows.Count <= 0 Then Return
            Print()
        Catch
        End Try
    End Sub
    Private Sub cmiOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Open()
    End Sub
    Public Overrides Sub CreateNew()
        Dim dlg As LoginForm2
        Try
            Dim nl As New Common.Business.Login
            ' Without a bound user, UserID is not set here.
            If Not _User Is Nothing Then
                nl.UserID = _User.UserID
            End If
            dlg = New LoginForm2(nl)
            dlg.ShowDialog()
            dlg.Dispose()
            ' The grid is refetched whether or not the dialog saved anything.
            Refresh()
        Catch
        End Try
    End Sub
    Public Overrides Sub Open()
        Try
            Dim dlg As LoginForm2
            If LoginList.SelectedRows.Count <= 0 Then Return
            ' Only the first selected row is opened.
            _LastRowIndex = LoginList.SelectedRows(0).Index
            Dim loginRow As Schema.LoginRow = CType(LoginList.SelectedRows(0).Tag, Schema.LoginRow)
            dlg = New LoginForm2(New Common.Business.Login(loginRow))
            dlg.ShowDialog()
            dlg.Dispose()
            Refresh()
            With LoginList
                ' If the remembered index no longer exists after the refetch, the exception ends
                ' the method without a message.
                .Rows(0).Selected = False
                .Rows(_LastRowIndex).Selected = True
                .CurrentCell = .Rows(_LastRowIndex).Cells(0)
            End With
        Catch ex As Exception
        End Try
    End Sub
    Public Overrides Sub Print()
        Try
            LoginList.Print()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

#End Region

End Class
