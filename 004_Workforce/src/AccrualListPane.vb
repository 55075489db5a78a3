' Shows accruals in a grid and lets the user create, open, delete, select and print them from menu
' items. Databind or Reload builds a filter string and stores it in _Filter. Refresh reads that
' filter, queries the accrual facade ordered by end date and binds the result to the grid. Load
' queues the first fill and wires the handlers, and create, open and delete each call Refresh
' afterwards so the grid matches the database.
#Region " Imports "

Imports Common
Imports Framework.Gui

Imports Schema

#End Region

Partial Friend NotInheritable Class AccrualListPane
#Region " Declarations "

    ''' <summary>
    ''' Takes no arguments, matching UpdateList, so BeginInvoke can queue UpdateList on the form's
    ''' message loop.
    ''' </summary>
    Public Delegate Sub RefreshCallback()

#End Region
#Region " BaseListPane Overrides "
    Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub AccrualListPane_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Initialize Me
        LoadData()
    End Sub

    Public Sub LoadData()
        Me.Cursor = Cursors.WaitCursor

        ' BeginInvoke queues UpdateList until after Load returns, and UpdateList resets the
        ' cursor once the list is filled.
        Me.BeginInvoke(New RefreshCallback(AddressOf UpdateList))

        AttachHandlers()
    End Sub

    ''' <summary>
    ''' Runs both queued from LoadData and directly from BindList, and restores the wait cursor that
    ''' LoadData set.
    ''' </summary>
    Private Sub UpdateList()
        Refresh()
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Holds the WHERE clause without its ORDER BY. When it is empty, Refresh substitutes " 1 = 1 "
    ''' and so loads every accrual.
    ''' </summary>
    Private _Filter As String = String.Empty

    ''' <summary>
    ''' For an Account with AccountID 42, the filter becomes the account ID column name followed by
    ''' " = 42". For an object that is neither an Account nor an Employee, the previous filter is
    ''' kept and the list is still rebound.
    ''' </summary>
    Public Overrides Sub Databind(ByVal obj As Object)
        If TypeOf obj Is Common.Business.Account Then
            _Account = CType(obj, Common.Business.Account)
            _Filter = Database.Columns.Accrual.AccountID + " = " + _Account.AccountID.ToString
        End If
        If TypeOf obj Is Common.Business.Employee Then
            _Employee = CType(obj, Common.Business.Employee)
            _Filter = Database.Columns.Accrual.EmployeeID + " = " + _Employee.EmployeeID.ToString

        End If
        BindList()
    End Sub
    ''' <summary>
    ''' These are kept only so CreateNew can attach a new accrual to the account or employee
    ''' currently shown.
    ''' </summary>
    Private _Account As Common.Business.Account
    Private _Employee As Common.Business.Employee
    Private Sub BindList()
        ' Every call puts "1 = 1 AND " in front of the current filter again.
        If _Filter.Length > 0 Then _Filter = "1 = 1 AND " + _Filter
        UpdateList()
    End Sub

    ''' <summary>
    ''' Replaces the filter with the caller's string as given, before BindList adds its prefix.
    ''' </summary>
    Public Overrides Sub Reload(ByVal filter As String)
        _Filter = filter
        BindList()
    End Sub

    Public Overrides Sub Check()
        ' Doesn't have check boxes....
    End Sub

    Public Overrides Sub UnCheck()
        ' Doesn't have check boxes....
    End Sub

    Public Overrides Sub Refresh()
        Dim adp As Database.AccrualFacade
        Dim accrual As Schema.AccrualTable
        Dim wherestring As String
        Try
            adp = New Database.AccrualFacade
            wherestring = " 1 = 1 "
            ' The ORDER BY is always appended after the filter, so the filter must be a bare
            ' condition with no ordering of its own.
            If _Filter.Length > 0 Then
                wherestring = _Filter
            End If

            wherestring = wherestring + " Order by " + Database.Columns.Accrual.EndDate
            accrual = adp.GetAccrualTableWhere(wherestring)

            AccrualList.DataBind(accrual)
        Catch ex As Exception
            MessageBox.Show(ex.Message)

        End Try
    End Sub

#End Region
#Region "Refresh Data"
    ''' <summary>
    ''' Double-click and the Open menu item both lead to Open.
    ''' </summary>
    Private Sub AttachHandlers()
        AddHandler AccrualList.SelectionChanged, AddressOf AccrualList_SelectionChanged
        AddHandler AccrualList.DoubleClick, AddressOf cmiOpen_Click
        AddHandler cmiNew.Click, AddressOf cmiNew_Click
        AddHandler cmiDelete.Click, AddressOf cmiDelete_Click
        AddHandler cmiSelectAll.Click, AddressOf cmiSelectAll_Click
        AddHandler cmiPrint.Click, AddressOf cmiPrint_Click
        AddHandler cmiOpen.Click, AddressOf cmiOpen_Click
    End Sub

    Private Sub AccrualList_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub cmiNew_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        CreateNew()
    End Sub

    Private Sub cmiDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Delete()
    End Sub

    Public Overrides Sub Delete()
        Dim facade As Database.AccrualFacade
        Dim accrualrow As Schema.AccrualRow
        Dim drow As DataGridViewRow
        Dim idx As Integer

        Try
            ' Exiting here skips the Refresh at the end, so the grid is not reloaded when nothing
            ' was selected.
            If Me.AccrualList.SelectedRows.Count <= 0 Then Exit Sub

            facade = New Database.AccrualFacade

            drow = Nothing
            For idx = 0 To (Me.AccrualList.SelectedRows.Count - 1)
                ' Each row's Tag carries its AccrualRow. A failure on one row is reported and the
                ' loop goes on to the remaining rows, and the grid is refreshed once after all
                ' deletions.
                Try
                    drow = Me.AccrualList.SelectedRows(idx)
                    accrualrow = CType(Me.AccrualList.SelectedRows(idx).Tag, Schema.AccrualRow)
                    facade.DeleteAccrual(accrualrow.AccrualID)
                Catch ex As Exception
                    MessageBox.Show(ex.Message)

                End Try
            Next
            Refresh()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub cmiSelectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        SelectAll()
    End Sub

    Public Overrides Sub SelectAll()
        Me.AccrualList.SelectAll()
    End Sub

    Private Sub cmiPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            If Me.AccrualList.SelectedRows.Count <= 0 Then Exit Sub

            Print()

        Catch ex As Exception

        End Try
    End Sub

    Private Sub cmiOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Open()
    End Sub
#End Region

    Public Overrides Sub CreateNew()
        Dim popup As AccrualForm
        Dim accrual As Common.Business.Accrual

        Try
            accrual = New Common.Business.Accrual()

            ' Prefills the owner IDs so the new accrual belongs to the account or employee the
            ' list is filtered on.
            If Not IsNothing(_Account) Then
                accrual.AccountID = _Account.AccountID
            End If
            If Not IsNothing(_Employee) Then
                accrual.EmployeeID = _Employee.EmployeeID
            End If

            popup = New AccrualForm(accrual)
            popup.ShowDialog()
            popup.Dispose()
            ' Refreshes whether the dialog was saved or cancelled.
            Refresh()
        Catch ex As Exception

        End Try

    End Sub


    ''' <summary>
    ''' Used only by Open to restore the selection after the grid is rebound.
    ''' </summary>
    Dim lastselectedrow As Integer = 0
    Public Overrides Sub Open()
        Dim accrualobj As Schema.AccrualRow
        Dim popup As AccrualForm

        Try
            If Me.AccrualList.SelectedRows.Count <= 0 Then Exit Sub
            lastselectedrow = Me.AccrualList.SelectedRows(0).Index
            accrualobj = CType(Me.AccrualList.SelectedRows(0).Tag, Schema.AccrualRow)
            popup = New AccrualForm(New Common.Business.Accrual(accrualobj))
            popup.ShowDialog()
            popup.Dispose()
            Refresh()
            ' Refresh can reorder or change the rows, so the edited accrual is found again by
            ' AccrualID. If it is no longer present, the index from before the dialog is kept.
            For Each objRow As DataGridViewRow In Me.AccrualList.Rows
                If CType(objRow.Tag, Schema.AccrualRow).AccrualID = accrualobj.AccrualID Then lastselectedrow = objRow.Index
            Next
            With Me.AccrualList
                ' Clears row 0's selection before selecting the remembered row. Setting
                ' CurrentCell moves the grid's focus to that row.
                .Rows(0).Selected = False
                .Rows(lastselectedrow).Selected = True
                .CurrentCell = .Rows(lastselectedrow).Cells(0)
            End With
        Catch ex As Exception

        End Try
    End Sub
#Region " Print "

    ''' <summary>
    ''' Print itself does not check the selection. Only the menu handler requires at least one
    ''' selected row.
    ''' </summary>
    Public Overrides Sub Print()
        Try
            'Send AccrualsList listing to the printer
            Me.AccrualList.Print()

        Catch ex As Exception
            MessageBox.Show(ex.Message)

        End Try

    End Sub

#End Region

End Class
