''' <summary>
''' Lists categories in a grid and handles the user's actions on them: new, open, delete, select all
''' and print. When the pane loads, RefreshGrid posts a query and attaches the grid and menu
''' handlers. Databind and Reload set the stored filter, and Refresh queries with it. Open,
''' CreateNew and Delete each change data and then call Refresh, so the grid shows the result.
''' CreateNew gives a new category the type bound by Databind.
''' </summary>
Friend NotInheritable Class CategoryListPane
    Inherits Framework.Gui.BaseListPane

#Region " Windows Form Designer generated code "

    Public Sub New()
        ' The Load handler makes the first query and handler setup happen when the pane loads.
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        AddHandler Me.Load, AddressOf CategoryListPane_Load
    End Sub

#End Region

    Private Sub CategoryListPane_Load(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.RefreshGrid()
    End Sub

    ''' <summary>
    ''' Row index that Open restores after it refreshes the grid.
    ''' </summary>
    Dim m_SelectRowIndex As Integer = 0

    Public Delegate Sub RefreshCallback()
    Public Sub RefreshGrid()
        Me.Cursor = Cursors.WaitCursor
        ' Posted with BeginInvoke, so the query runs after the current message finishes, and
        ' RefreshList resets the wait cursor after it.
        Me.BeginInvoke(New RefreshCallback(AddressOf RefreshList))
        ' The shown code calls RefreshGrid only from Load, so these handlers are attached at that
        ' point.
        Me.RegisterEvents()
    End Sub

    Private Sub RefreshList()
        Me.Refresh()
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Stays Nothing until Databind receives a CategoryType; Reload never clears it.
    ''' </summary>
    Private m_CategoryType As Common.Business.CategoryType
    ''' <summary>
    ''' Bare condition used by Refresh; an empty string means no filter.
    ''' </summary>
    Private m_CategoryWhere As String = String.Empty

    Public Overloads Overrides Sub Databind(ByVal entity As Object)
        ' Any other entity type keeps the previous type and filter but still reloads.
        If TypeOf entity Is Common.Business.CategoryType Then
            m_CategoryType = CType(entity, Common.Business.CategoryType)
            m_CategoryWhere = Database.Columns.Category.CategoryTypeID & Database.Parameters.Equal & m_CategoryType.CategoryTypeID.ToString
        End If
        Me.ReloadList()
    End Sub

    Private Sub ReloadList()
        ' The DAO adds the WHERE keyword, so conditions passed to Reload or built in Databind must
        ' not include it.
        Me.RefreshList()
    End Sub

    ''' <summary>
    ''' The where argument is a bare condition; the DAO adds the keyword.
    ''' </summary>
    Public Overrides Sub Reload(ByVal where As String)
        ' Replaces only the filter, so CreateNew still presets the type from the last Databind.
        m_CategoryWhere = where
        Me.ReloadList()
    End Sub

    Public Overrides Sub Check()
    End Sub

    Public Overrides Sub UnCheck()
    End Sub

    ''' <summary>
    ''' Always sorts by name. With no filter the query is "1=1" and the ORDER BY part. On any
    ''' failure the message is shown and the grid keeps its previous rows.
    ''' </summary>
    Public Overrides Sub Refresh()
        Try
            Dim dtTable As Schema.CategoryTable
            Dim facade As New Database.CategoryFacade()
            Dim sql As String = "1=1"
            If (m_CategoryWhere.Length > 0) Then
                sql = m_CategoryWhere
            End If
            ' OrderBy is appended directly after the condition, so any spacing must come from that
            ' constant.
            sql = sql & Database.Parameters.OrderBy & Database.Columns.Category.Name
            dtTable = facade.GetCategoryTableWhere(sql)
            Me.CategoryList.DataBind(dtTable)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub


#Region " Event Handlers "

    Private Sub RegisterEvents()
        AddHandler Me.CategoryList.SelectionChanged, AddressOf OnSelectionChanged
        AddHandler Me.CategoryList.DoubleClick, AddressOf OnOpen
        AddHandler Me.cmiNew.Click, AddressOf OnNew
        AddHandler Me.cmiDelete.Click, AddressOf OnDelete
        AddHandler Me.cmiSelectAll.Click, AddressOf OnSelectAll
        AddHandler Me.cmiPrint.Click, AddressOf OnPrint
        AddHandler Me.cmiOpen.Click, AddressOf OnOpen
    End Sub

    Private Sub OnSelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub OnNew(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.CreateNew()
    End Sub

    Private Sub OnDelete(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.Delete()
    End Sub

    Public Overrides Sub Delete()
        Try
            ' With no selection it returns without refreshing.
            If Me.CategoryList.SelectedRows.Count <= 0 Then Exit Sub

            Dim facade As New Database.CategoryFacade
            Dim i As Integer
            Dim dgOCRow As DataGridViewRow = Nothing
            ' Each row is deleted on its own, so one failure shows a message and the loop goes on
            ' to the next row.
            For i = 0 To Me.CategoryList.SelectedRows.Count - 1
                Try
                    dgOCRow = Me.CategoryList.SelectedRows.Item(i)
                    ' Relies on each row's Tag holding its Schema.CategoryRow; any other Tag
                    ' throws and is reported for that row.
                    Dim r As Schema.CategoryRow = CType(Me.CategoryList.SelectedRows.Item(i).Tag, Schema.CategoryRow)
                    facade.DeleteCategory(r.CategoryID)
                Catch ex As Exception
                    MessageBox.Show(ex.Message)
                End Try
            Next
            ' The grid is refreshed once, after all deletes.
            Me.Refresh()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub OnSelectAll(ByVal sender As Object, ByVal e As System.EventArgs)
        SelectAll()
    End Sub

    Public Overrides Sub SelectAll()
        Me.CategoryList.SelectAll()
    End Sub

    Private Sub OnPrint(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            ' Print reports its own errors, so anything caught here is dropped.
            If Me.CategoryList.SelectedRows.Count <= 0 Then Exit Sub
            Me.Print()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub OnOpen(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.Open()
    End Sub

#End Region

    Public Overrides Sub CreateNew()
        Try
            Dim oCategory As New Common.Business.Category
            ' A pane that was never bound to a type leaves the new category's type unset.
            If (m_CategoryType IsNot Nothing) Then
                oCategory.CategoryTypeID = m_CategoryType.CategoryTypeID
            End If
            Dim frm As New CategoryForm(oCategory)
            ' The dialog result is not checked, so the grid refreshes even on cancel.
            frm.ShowDialog()
            frm.Dispose()
            Me.Refresh()
        Catch ex As Exception
        End Try
    End Sub

    Public Overrides Sub Open()
        Try
            If Me.CategoryList.SelectedRows.Count <= 0 Then Exit Sub
            ' Only the first selected row is opened, and its position is kept as the fallback.
            m_SelectRowIndex = CategoryList.SelectedRows.Item(0).Index

            Dim r As Schema.CategoryRow = CType(Me.CategoryList.SelectedRows.Item(0).Tag, Schema.CategoryRow)
            Dim frm As New CategoryForm(New Common.Business.Category(r))
            frm.ShowDialog()
            frm.Dispose()
            Me.Refresh()
            For Each objRow As DataGridViewRow In Me.CategoryList.Rows
                ' Finds the edited category's new position by ID; if several rows match, the last
                ' one wins.
                If CType(objRow.Tag, Schema.CategoryRow).CategoryID = r.CategoryID Then m_SelectRowIndex = objRow.Index
            Next
            With CategoryList
                ' Reselects the category found by ID, else the old position, which a changed row
                ' count can move or break. Errors are swallowed.
                .Rows.Item(0).Selected = False
                ' For example, a category at index 4 that sorts to index 2 after a rename becomes
                ' selected at index 2.
                .Rows.Item(m_SelectRowIndex).Selected = True
                .CurrentCell = .Rows(m_SelectRowIndex).Cells(0)
            End With
        Catch ex As Exception
        End Try
    End Sub

    Public Overloads Overrides Sub Print()
        Try
            ' Delegates to the grid's own Print and shows any error as a message.
            CategoryList.Print()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

End Class
