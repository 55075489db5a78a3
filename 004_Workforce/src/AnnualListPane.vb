' Shows annual records in a grid, restricted to one account or one employee by a where-clause
' string that is passed to AnnualFacade. Databind or Reload sets CurrentFilter; ApplyFilter then
' prefixes it, and RefreshList re-queries and binds the grid. The first load is queued with
' BeginInvoke so the form appears before the query runs. Menu and grid events route to CreateNew,
' Open, Delete, SelectAll and Print. CreateNew, Open and Delete re-query the grid after they
' finish.
Imports Database
Imports Schema
Imports Common
Imports Common.Business

Friend NotInheritable Class AnnualListPane
    Inherits Framework.Gui.BaseListPane
    ''' <summary>
    ''' Holds the grid index of the row Open edited, so that same row can be reselected after the
    ''' grid is rebound.
    ''' </summary>
    Private CurrentIndex As Integer = 0
    Private CurrentAccount As Common.Business.Account
    Private CurrentEmployee As Common.Business.Employee

    ''' <summary>
    ''' Empty means no restriction, and Refresh then queries with "1=1".
    ''' </summary>
    Private CurrentFilter As String = String.Empty

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        AddHandler Me.Load, AddressOf AnnualListPane_Load
    End Sub

    Private Sub AnnualListPane_Load(ByVal sender As Object, ByVal e As System.EventArgs)
        RefreshDeferred()
    End Sub

    Public Sub RefreshDeferred()
        Me.Cursor = Cursors.WaitCursor
        ' BeginInvoke queues the query until the message loop runs, so Load returns at once and
        ' RefreshList resets the wait cursor after the rows arrive.
        Me.BeginInvoke(New RefreshCallback(AddressOf RefreshList))
        ' Handlers are attached here, after the refresh is queued but before it runs.
        ConnectEvents()
    End Sub

    'Command Methods
    Private Sub RefreshList()
        Refresh()
        Me.Cursor = Cursors.Default
    End Sub

    Public Overrides Sub Databind(ByVal o As Object)
        If TypeOf o Is Account Then
            Me.CurrentAccount = CType(o, Account)
            ' For example, AccountID 42 gives "<AccountID column> = 42". If o is neither type, the
            ' previous filter is kept and re-applied.
            Me.CurrentFilter = Database.Columns.Annual.AccountID & " = " & Me.CurrentAccount.AccountID.ToString
        End If

        If TypeOf o Is Employee Then
            Me.CurrentEmployee = CType(o, Employee)
            ' An Employee replaces the filter text but leaves any earlier CurrentAccount set, so
            ' CreateNew can fill both IDs.
            Me.CurrentFilter = Database.Columns.Annual.EmployeeID & " = " & Me.CurrentEmployee.EmployeeID.ToString
        End If

        ApplyFilter()
    End Sub

    Private Sub ApplyFilter()
        ' For example, "EmployeeID = 7" becomes "1=1 AND EmployeeID = 7". Repeated calls add
        ' further "1=1 AND " prefixes, which leave the condition unchanged.
        If Me.CurrentFilter.Length > 0 Then Me.CurrentFilter = "1=1 AND " & Me.CurrentFilter
        RefreshList()
    End Sub

    ''' <summary>
    ''' The caller's filter is used verbatim as the where clause.
    ''' </summary>
    Public Overrides Sub Reload(ByVal filter As String)
        Me.CurrentFilter = filter
        ApplyFilter()
    End Sub

    ''' <summary>
    ''' Checking and unchecking have no effect in this pane.
    ''' </summary>
    Public Overrides Sub [Check]()
        Return
    End Sub

    Public Overrides Sub UnCheck()
        Return
    End Sub

    Public Overrides Sub Refresh()
        Try
            Dim Db As New AnnualFacade
            Dim strSql As String = "1=1"

            If Me.CurrentFilter.Length > 0 Then
                strSql = Me.CurrentFilter
            End If
            ' With no filter the query text is "1=1 ORDER BY <AnnualID column>", so rows arrive
            ' sorted by ID.
            strSql = strSql & " ORDER BY " & Database.Columns.Annual.AnnualID
            Dim Annuals As Schema.AnnualTable = Db.GetAnnualTableWhere(strSql)
            ' On any failure the message is shown and the grid keeps its previous rows.
            Me.AnnualList.DataBind(Annuals)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub ConnectEvents()
        AddHandler Me.AnnualList.SelectionChanged, AddressOf AnnualList_SelectionChanged
        AddHandler Me.AnnualList.DoubleClick, AddressOf AnnualList_DoubleClick
        AddHandler Me.cmiNew.Click, AddressOf cmiNew_Click
        AddHandler Me.cmiDelete.Click, AddressOf cmiDelete_Click
        AddHandler Me.cmiSelectAll.Click, AddressOf cmiSelectAll_Click
        AddHandler Me.cmiPrint.Click, AddressOf cmiPrint_Click
        AddHandler Me.cmiOpen.Click, AddressOf AnnualList_DoubleClick
    End Sub

    Private Sub AnnualList_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        ''Do Nothing for now
    End Sub

    Private Sub cmiNew_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        CreateNew()
    End Sub

    Private Sub cmiDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Delete()
    End Sub

    Public Overrides Sub Delete()
        Try
            ' With no selection, nothing is deleted and no re-query happens.
            If Me.AnnualList.SelectedRows.Count <= 0 Then
                Return
            End If

            Dim Db As New Database.AnnualFacade
            Dim DRow As DataGridViewRow = Nothing
            Dim i As Integer
            For i = 0 To AnnualList.SelectedRows.Count - 1
                ' Each row has its own Try, so a failed delete shows its message and the loop goes
                ' on to the next row before the single refresh.
                Try
                    DRow = AnnualList.SelectedRows(i)
                    ' Each grid row's Tag is expected to carry the AnnualRow it was bound from.
                    Dim annualRow As Schema.AnnualRow = CType(AnnualList.SelectedRows(i).Tag, Schema.AnnualRow)
                    Db.DeleteAnnual(annualRow.AnnualID)
                Catch ex As Exception
                    MsgBox(ex.Message)
                End Try
            Next
            Refresh()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub cmiSelectAll_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        SelectAll()
    End Sub

    Public Overrides Sub SelectAll()
        Me.AnnualList.SelectAll()
    End Sub

    Private Sub cmiPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            If Me.AnnualList.SelectedRows.Count <= 0 Then
                Return
            End If

            Print()
        Catch ex As Exception
        End Try

    End Sub

    Private Sub AnnualList_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)
        Open()
    End Sub

    Public Overrides Sub CreateNew()
        Try

            ' The new record is pre-filled with whichever context IDs Databind stored.
            Dim annual As New Common.Business.Annual
            If Me.CurrentAccount IsNot Nothing Then
                annual.AccountID = CurrentAccount.AccountID
            End If
            If Me.CurrentEmployee IsNot Nothing Then
                annual.EmployeeID = CurrentEmployee.EmployeeID
            End If
            Dim frm As New AnnualForm(annual)
            ' ShowDialog blocks until the form closes, and the grid is re-queried whether or not
            ' anything was saved.
            frm.ShowDialog()
            frm.Dispose()
            Me.Refresh()
        Catch ex As Exception
        End Try
    End Sub

    Public Overrides Sub Open()
        Try
            If Me.AnnualList.SelectedRows.Count <= 0 Then
                Return
            End If
            ' Only the first selected row is opened.
            CurrentIndex = AnnualList.SelectedRows(0).Index
            Dim Annual As Schema.AnnualRow = CType(AnnualList.SelectedRows(0).Tag, Schema.AnnualRow)
            Dim frm As New AnnualForm(New Common.Business.Annual(Annual))
            frm.ShowDialog()
            frm.Dispose()
            Me.Refresh()
            With AnnualList
                ' If the refreshed grid has fewer rows than the saved index, the exception this
                ' raises is caught by the surrounding Try and ignored.
                .Rows(0).Selected = False
                .Rows(CurrentIndex).Selected = True
                .CurrentCell = .Rows(CurrentIndex).Cells(0)
            End With
        Catch ex As Exception
        End Try
    End Sub

    Public Overrides Sub Print()
        Try
            Me.AnnualList.Print()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Lets RefreshDeferred queue RefreshList through BeginInvoke.
    ''' </summary>
    Public Delegate Sub RefreshCallback()

End Class
