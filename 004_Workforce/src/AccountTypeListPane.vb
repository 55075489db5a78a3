Imports Framework.Gui

Partial Friend NotInheritable Class AccountTypeListPane
    Inherits BaseListPane

    Public Delegate Sub RefreshCallback()

    Private mIndex As Integer = 0
    Private mFilter As String = String.Empty

    Public Sub New()
        MyBase.New()
        Me.InitializeComponent()
        AddHandler Me.Load, AddressOf lip_Load
    End Sub

    Private Sub lip_Load(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.LoadData()
    End Sub

    Public Sub LoadData()
        Me.Cursor = Cursors.WaitCursor
        ' BeginInvoke queues RefreshList on the UI message loop, so the wait cursor shows and Load
        ' returns before the query runs. RefreshList then puts the default cursor back.
        Me.BeginInvoke(New RefreshCallback(AddressOf Me.RefreshList))
        ' The handlers are attached straight away, before the queued RefreshList fills the grid,
        ' so they are in place when rows appear.
        Me.AttachHandlers()
    End Sub

    Private Sub RefreshList()
        Refresh()
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' The item argument is ignored; binding just re-runs the query with whatever filter Reload
    ''' last set.
    ''' </summary>
    Public Overrides Sub Databind(ByVal item As Object)
        ReloadList()
    End Sub

    Private Sub ReloadList()
        RefreshList()
    End Sub

    ''' <summary>
    ''' The stored filter stays in force for every later Refresh, including those run after Open,
    ''' CreateNew and Delete.
    ''' </summary>
    Public Overrides Sub Reload(ByVal filter As String)
        mFilter = filter
        ReloadList()
    End Sub

    Public Overrides Sub Check()

    End Sub

    Public Overrides Sub UnCheck()

    End Sub

    Public Overrides Sub Refresh()

        Try
            Dim dt As Schema.AccountTypeTable
            Dim facade As New Database.AccountTypeFacade
            ' " 1 = 1 " matches every row, so the Order By suffix always follows a valid
            ' condition. With filter "Code = 'X'", the criteria becomes "Code = 'X' Order By "
            ' plus the name column.
            Dim criteria As String = " 1 = 1 "
            If mFilter.Length > 0 Then
                criteria = mFilter
            End If
            criteria = criteria & " Order By " & Database.Columns.AccountType.Name
            dt = facade.GetAccountTypeTableWhere(criteria)
            Me.AccountTypeGrid.DataBind(dt)
        Catch ex As Exception
            ' A failed query shows its message and leaves the grid as it was.
            System.Windows.Forms.MessageBox.Show(ex.Message)

        End Try

    End Sub

    Private Sub AttachHandlers()
        AddHandler Me.AccountTypeGrid.SelectionChanged, AddressOf Me.AccountTypeGrid_SelectionChanged
        AddHandler Me.AccountTypeGrid.DoubleClick, AddressOf Me.AccountTypeGrid_DoubleClick
        AddHandler Me.NewItem.Click, AddressOf NewItem_Click
        AddHandler Me.DeleteItem.Click, AddressOf DeleteItem_Click
        AddHandler Me.SelectAllItem.Click, AddressOf SelectAllItem_Click
        AddHandler Me.PrintItem.Click, AddressOf PrintItem_Click
        AddHandler Me.OpenItem.Click, AddressOf AccountTypeGrid_DoubleClick
    End Sub

    Private Sub AccountTypeGrid_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub NewItem_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        CreateNew()
    End Sub

    Private Sub DeleteItem_Click(ByVal sender As Object, ByVal e As System.EventArgs)

        Me.Delete()

    End Sub

    ''' <summary>
    ''' Selected rows are deleted one at a time by the AccountTypeID of the row held in each row's
    ''' Tag. A failure on one row shows its message and the loop carries on with the next.
    ''' </summary>
    Public Overrides Sub Delete()
        Try
            If Me.AccountTypeGrid.SelectedRows.Count <= 0 Then Return
            Dim s As New Database.AccountTypeFacade
            Dim i As Integer
            Dim dr As System.Windows.Forms.DataGridViewRow = Nothing
            For i = 0 To Me.AccountTypeGrid.SelectedRows.Count - 1
                Try
                    dr = Me.AccountTypeGrid.SelectedRows(i)
                    Dim at As Schema.AccountTypeRow = CType(Me.AccountTypeGrid.SelectedRows(i).Tag, Schema.AccountTypeRow)
                    s.DeleteAccountType(at.AccountTypeID)
                Catch ex As Exception
                    System.Windows.Forms.MessageBox.Show(ex.Message)

                End Try
            Next
            ' The grid is reloaded once, after the loop, so SelectedRows is not rebound while it
            ' is still being read.
            Refresh()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub SelectAllItem_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.SelectAll()
    End Sub

    Public Overrides Sub SelectAll()
        Me.AccountTypeGrid.SelectAll()
    End Sub

    Private Sub PrintItem_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            ' With nothing selected, nothing prints.
            If Me.AccountTypeGrid.SelectedRows.Count <= 0 Then Return
            Print()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub AccountTypeGrid_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)
        Open()
    End Sub

    ''' <summary>
    ''' A new business object is edited in a modal form, and the list reloads whatever the dialog
    ''' result.
    ''' </summary>
    Public Overrides Sub CreateNew()
        Try
            Dim s As New Common.Business.AccountType
            Using f As New AccountTypeForm(s)
                f.ShowDialog()
            End Using
            Refresh()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' The first selected row is edited, then its position is found again after the reload. If the
    ''' edit changes its sort order, from row 4 to first place for example, mIndex follows it from 4
    ''' to 0.
    ''' </summary>
    Public Overrides Sub Open()
        Dim f As AccountTypeForm
        Dim s As Schema.AccountTypeRow
        Try
            If Me.AccountTypeGrid.SelectedRows.Count <= 0 Then Return
            mIndex = Me.AccountTypeGrid.SelectedRows(0).Index
            s = CType(Me.AccountTypeGrid.SelectedRows(0).Tag, Schema.AccountTypeRow)
            f = New AccountTypeForm(New Common.Business.AccountType(s))
            f.ShowDialog()
            f.Dispose()
            Refresh()
            For Each objRow As DataGridViewRow In Me.AccountTypeGrid.Rows
                ' If no row has the same AccountTypeID, mIndex keeps the index from before the
                ' edit.
                If CType(objRow.Tag, Schema.AccountTypeRow).AccountTypeID = s.AccountTypeID Then mIndex = objRow.Index
            Next
            With Me.AccountTypeGrid
                ' Row 0 is deselected before the reopened row is selected. When mIndex is 0, the
                ' next line selects it again.
                .Rows(0).Selected = False
                .Rows(mIndex).Selected = True
                ' Setting CurrentCell also scrolls the grid so the reselected row is visible.
                .CurrentCell = .Rows(mIndex).Cells(0)
            End With
        Catch ex As Exception

        End Try
    End Sub

    Public Overrides Sub Print()
        Try
            Me.AccountTypeGrid.Print()
        Catch ex As Exception
            MessageBox.Show(ex.Message)

        End Try
    End Sub

End Class
