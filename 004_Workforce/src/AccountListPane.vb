' Lists accounts in a grid that shows only rows not marked deleted, optionally only one account
' type, sorted by name. Databind or Reload sets the filter text, AfterDatabind adds the deleted
' test, and Refresh runs the query through the facade and rebinds the grid. On load, the wait
' cursor is set and Setup wires the handlers before the posted refresh runs. The New, Open, Delete
' and Print commands act on the grid selection and then refresh. When m_type is set, new accounts
' take its type.
Imports Common.Business

Partial Friend NotInheritable Class AccountListPane
    Inherits Framework.Gui.BaseListPane

    ' Private Fields (3) 
    Private m_selectedRowIndex As Integer = 0
    ''' <summary>
    ''' Set only by Databind. While it stays Nothing, CreateNew leaves the new account's type unset.
    ''' </summary>
    Private m_type As Common.Business.AccountType
    ''' <summary>
    ''' A where-clause fragment without the sort. Refresh falls back to DELETED=0 whenever it is
    ''' empty.
    ''' </summary>
    Private m_filter As String = String.Empty

    Public Delegate Sub RefreshCallback()

    ' Public Constructors (1) 
    Public Sub New()
        InitializeComponent()
        AddHandler Me.Load, AddressOf AccountListPane_Load
    End Sub
    Private Sub AccountListPane_Load(ByVal sender As Object, ByVal e As EventArgs)
        RefreshWithWaitCursor()
    End Sub
    Public Sub RefreshWithWaitCursor()
        Me.Cursor = Cursors.WaitCursor
        ' BeginInvoke runs the load on a later message, so Setup wires the handlers first and
        ' RefreshList restores the cursor after the query runs.
        Me.BeginInvoke(New RefreshCallback(AddressOf RefreshList))
        Setup()
    End Sub
    Private Sub RefreshList()
        Refresh()
        Me.Cursor = Cursors.Default
    End Sub
    Public Overrides Sub Databind(ByVal id As Object)

        If TypeOf id Is AccountType Then
            m_type = CType(id, AccountType)
            ' If the type's ID is 3, this gives the AccountTypeID column name followed by "=3".
            ' Any id that is not an AccountType leaves m_filter as it was.
            m_filter = Database.Columns.Account.AccountTypeID & "=" & m_type.AccountTypeID.ToString()

        End If
        AfterDatabind()

    End Sub
    Private Sub AfterDatabind()
        ' Every filter that passes through here is narrowed to undeleted rows, so "X=3" becomes
        ' the Deleted column name followed by "=0 and X=3".
        If (m_filter.Length > 0) Then
            m_filter = Database.Columns.Account.Deleted & "=0 and " & m_filter
        Else
            m_filter = Database.Columns.Account.Deleted & "=0"
        End If
        Refresh()
    End Sub
    Public Overloads Overrides Sub Reload(ByVal filter As String)
        ' The caller's filter replaces the whole filter, including any type clause from Databind.
        ' m_type is kept, so new accounts still take that type.
        m_filter = filter
        AfterDatabind()
    End Sub
    Public Overrides Sub Check()

    End Sub
    Public Overrides Sub UnCheck()

    End Sub
    Public Overloads Overrides Sub Refresh()
        Try
            Dim table As Schema.AccountTable
            Dim dbAccount As New Database.AccountFacade
            Dim filter As String = "DELETED=0"
            If (m_filter.Length > 0) Then
                filter = m_filter
            End If
            ' The sort is appended to the condition text itself, so every load comes back ordered
            ' by account name.
            filter = filter + " order by " & Database.Columns.Account.Name
            table = dbAccount.GetAccountTableWhere(filter)
            Me.AccountList.DataBind(table)
        Catch ex As Exception
            ' A failed query or bind is reported to the user and not rethrown.
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    Private Sub Setup()
        ' Add any initialization after the InitializeComponent() call.
        AddHandler AccountList.SelectionChanged, AddressOf OnSelectionChanged
        AddHandler AccountList.DoubleClick, AddressOf cmiOpen_Click
        AddHandler cmiNew.Click, AddressOf cmiNew_Click
        AddHandler cmiDelete.Click, AddressOf cmiDelete_Click
        AddHandler cmiSelectAll.Click, AddressOf cmiSelectAll_Click
        AddHandler cmiPrint.Click, AddressOf cmiPrint_Click
        AddHandler cmiOpen.Click, AddressOf cmiOpen_Click
    End Sub
    Private Sub OnSelectionChanged(ByVal sender As Object, ByVal e As EventArgs)
    End Sub
    Private Sub cmiNew_Click(ByVal sender As Object, ByVal e As EventArgs)
        Me.CreateNew()

    End Sub
    Private Sub cmiDelete_Click(ByVal sender As Object, ByVal e As EventArgs)
        Me.Delete()
    End Sub
    Public Overloads Overrides Sub Delete()
        Try
            ' With nothing selected, nothing is deleted and the grid is not refreshed.
            If (Me.AccountList.SelectedRows.Count <= 0) Then Exit Sub
            Dim dbAccount As New Database.AccountFacade
            Dim i As Integer
            Dim row As DataGridViewRow
            row = Nothing
            For i = 0 To Me.AccountList.SelectedRows.Count - 1
                ' Each row has its own Try, so one failed delete does not stop the rest. Failures
                ' are dropped silently.
                Try

                    row = Me.AccountList.SelectedRows(i)
                    Dim account As Schema.AccountRow = CType(Me.AccountList.SelectedRows(i).Tag, Schema.AccountRow)
                    dbAccount.DeleteAccount(account.AccountID)
                Catch ex As Exception
                End Try
            Next
            ' A single refresh after the loop drops the deleted rows. Rebinding inside the loop
            ' would change SelectedRows while it is being indexed.
            Me.Refresh()
        Catch ex As Exception
        End Try
    End Sub
    Private Sub cmiSelectAll_Click(ByVal sender As Object, ByVal e As EventArgs)
        SelectAll()
    End Sub
    Public Overloads Overrides Sub SelectAll()
        Me.AccountList.SelectAll()
    End Sub
    Private Sub cmiPrint_Click(ByVal sender As Object, ByVal e As EventArgs)
        Try
            If (Me.AccountList.SelectedRows.Count <= 0) Then Exit Sub
            Me.Print()
        Catch ex As Exception
        End Try
    End Sub
    Private Sub cmiOpen_Click(ByVal sender As Object, ByVal e As EventArgs)
        Me.Open()

    End Sub
    Public Overloads Overrides Sub CreateNew()
        Try
            Dim new_object As New Account
            If (Not Me.m_type Is Nothing) Then
                new_object.AccountTypeID = m_type.AccountTypeID
            End If
            Dim child As New AccountForm(new_object)
            ' The dialog is modal, so Refresh runs only after it closes and then shows any save.
            child.ShowDialog()
            child.Dispose()
            Me.Refresh()
        Catch ex As Exception
        End Try
    End Sub
    Public Overloads Overrides Sub Open()
        Try
            If (Me.AccountList.SelectedRows.Count <= 0) Then Exit Sub
            ' The position is remembered because Refresh rebinds the rows. The account is then
            ' found again by its ID, since a rename may move it in the name order.
            m_selectedRowIndex = Me.AccountList.SelectedRows(0).Index

            Dim account As Schema.AccountRow = CType(Me.AccountList.SelectedRows(0).Tag, Schema.AccountRow)
            Dim child As New AccountForm(New Account(account))

            child.ShowDialog()
            child.Dispose()
            Me.Refresh()
            For Each objRow As DataGridViewRow In Me.AccountList.Rows
                ' If the account no longer appears, the old position is kept. If that position is
                ' now past the last row, the selection lines throw, and the exception is swallowed
                ' below.
                If CType(objRow.Tag, Schema.AccountRow).AccountID = account.AccountID Then m_selectedRowIndex = objRow.Index
            Next
            With Me.AccountList
                ' Clears the first row's selection before the remembered row is selected. With an
                ' empty grid, Rows(0) throws and the catch ends the method.
                .Rows(0).Selected = False
                .Rows(m_selectedRowIndex).Selected = True
                .CurrentCell = .Rows(m_selectedRowIndex).Cells(0)
            End With

        Catch ex As Exception
        End Try
    End Sub
    Public Overloads Overrides Sub Print()
        Try
            Me.AccountList.Print()

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
End Class
