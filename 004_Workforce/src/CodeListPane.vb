''' <summary>
''' Lists codes in a grid, sorted by name, and lets the user create, open, delete, select all and
''' print them. On load it sets a wait cursor and queues the grid refresh through BeginInvoke, then
''' attaches the grid and menu handlers. Reload, Databind and each create, open or delete action end
''' in Refresh, which queries the codes through the facade with the stored filter and binds the
''' result. Failures in Refresh, CreateNew, Open and the outer part of Delete are caught and dropped
''' silently, while per-row delete errors and print errors are shown in a message box.
''' </summary>
Friend NotInheritable Class CodeListPane
    Inherits Framework.Gui.BaseListPane

    ''' <summary>
    ''' Row index that Open restores as the selection after it reloads the grid.
    ''' </summary>
    Dim m_SelectedRowIndex As Integer = 0
    ''' <summary>
    ''' Filter set by Reload; while it is empty, Refresh uses its own default filter.
    ''' </summary>
    Private m_Where As String = String.Empty

    ''' <summary>
    ''' Delegate type so that BeginInvoke can queue RefreshGrid.
    ''' </summary>
    Public Delegate Sub RefreshCallback()

    Public Sub New()
        InitializeComponent()
        AddHandler Me.Load, AddressOf Code_Load
    End Sub

#Region "Private Event Handlers"

    Private Sub Code_Load(ByVal sender As Object, ByVal e As System.EventArgs)
        RefreshWithWaitCursor()
    End Sub

#End Region


#Region "Public Functions"

    Public Sub RefreshWithWaitCursor()
        Me.Cursor = Cursors.WaitCursor

        ' BeginInvoke posts RefreshGrid to the message queue, so the wait cursor is set first and
        ' RefreshGrid puts the default cursor back afterwards.
        Me.BeginInvoke(New RefreshCallback(AddressOf RefreshGrid))
        ' AddHandler calls are never undone here, so each further call to this method attaches
        ' every handler again.
        BindHandlers()
    End Sub

    Private Sub RefreshGrid()
        Refresh()
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' The data argument is ignored and the grid is reloaded from the database with the current
    ''' filter.
    ''' </summary>
    Public Overloads Overrides Sub Databind(ByVal data As Object)
        ReloadList()
    End Sub

    Private Sub ReloadList()
        RefreshGrid()
    End Sub

    Public Overloads Overrides Sub Reload(ByVal Where As String)
        ' Where is appended as-is, so it must start with its own connector such as " AND ..."; an
        ' empty string leaves only the base filter.
        m_Where = "CodeID > -1" & Where
        ReloadList()
    End Sub

    Public Overloads Overrides Sub Check()

    End Sub

    Public Overloads Overrides Sub UnCheck()

    End Sub

    Public Overloads Overrides Sub Refresh()
        Try
            Dim ctBll As New Database.CodeFacade

            Dim where As String = "CodeID>-1"
            ' After any Reload, m_Where is never empty, so it replaces the default.
            If m_Where.Length > 0 Then where = m_Where
            where &= " Order By " & Database.Columns.Code.Name
            Dim ct As Schema.CodeTable = ctBll.GetCodeTableWhere(where)
            CodeList.DataBind(ct)

        Catch ex As Exception
        End Try
    End Sub

#End Region

#Region "Private Functions"

    Private Sub BindHandlers()
        AddHandler CodeList.SelectionChanged, AddressOf ListChanged
        AddHandler CodeList.DoubleClick, AddressOf cmiOpen_Click
        AddHandler cmiNew.Click, AddressOf cmiNew_Click
        AddHandler cmiDelete.Click, AddressOf cmiDelete_Click
        AddHandler cmiSelectAll.Click, AddressOf cmiSelectAll_Click
        AddHandler cmiPrint.Click, AddressOf cmiPrint_Click
        AddHandler cmiOpen.Click, AddressOf cmiOpen_Click
    End Sub

    Private Sub ListChanged(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub cmiNew_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        CreateNew()
    End Sub

    Private Sub cmiDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Delete()
    End Sub

    Public Overloads Overrides Sub Delete()
        Try
            ' With nothing selected it exits without refreshing.
            If CodeList.SelectedRows.Count <= 0 Then Exit Sub
            Dim ctBll As New Database.CodeFacade

            Dim i As Integer
            Dim row As DataGridViewRow = Nothing
            For i = 0 To CodeList.SelectedRows.Count - 1
                ' The per-row Try lets one failed delete show its message while the rest still go
                ' ahead.
                Try
                    row = CodeList.SelectedRows(i)
                    ' Each grid row's Tag is expected to hold the CodeRow it shows.
                    Dim ctRow As Schema.CodeRow = CodeList.SelectedRows(i).Tag
                    ctBll.DeleteCode(ctRow.CodeID)
                Catch ex As Exception
                    MessageBox.Show(ex.Message)
                End Try
            Next
            ' A single refresh runs after all deletions.
            Refresh()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub cmiSelectAll_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        SelectAll()
    End Sub

    Public Overloads Overrides Sub SelectAll()
        CodeList.SelectAll()
    End Sub

    Private Sub cmiPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            If CodeList.SelectedRows.Count <= 0 Then Exit Sub
            Print()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub cmiOpen_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Open()
    End Sub

    Public Overloads Overrides Sub CreateNew()
        Try
            Dim ctc As New Common.Business.Code
            ' Refresh runs after the dialog whether it was saved or cancelled.
            Using dlg As CodeForm = New CodeForm(ctc)
                dlg.ShowDialog()
            End Using
            Refresh()
        Catch ex As Exception
        End Try
    End Sub

    Public Overloads Overrides Sub Open()
        Try
            If CodeList.SelectedRows.Count <= 0 Then Exit Sub
            ' Keeps the row position; after the reload, which sorts by name, the code is found
            ' again by its ID, since a renamed code may move elsewhere.
            m_SelectedRowIndex = CodeList.SelectedRows(0).Index

            Dim ctRow As Schema.CodeRow = CodeList.SelectedRows(0).Tag
            Using dlg As CodeForm = New CodeForm(New Common.Business.Code(ctRow))
                dlg.ShowDialog()
            End Using

            Refresh()
            ' Every row is checked, and the row whose ID matches the edited code sets the index.
            For Each objRow As DataGridViewRow In CodeList.Rows
                If CType(objRow.Tag, Schema.CodeRow).CodeID = ctRow.CodeID Then m_SelectedRowIndex = objRow.Index
            Next

            With CodeList
                ' On an empty grid this throws and the outer Catch ends the method.
                .Rows(0).Selected = False
                ' If the list is now shorter than m_SelectedRowIndex, this throws and the restore is silently
                ' skipped.
                .Rows(m_SelectedRowIndex).Selected = True
                ' Moving the current cell scrolls the grid to the restored row.
                .CurrentCell = .Rows(m_SelectedRowIndex).Cells(0)
            End With

        Catch ex As Exception
        End Try
    End Sub

    Public Overloads Overrides Sub Print()
        Try
            CodeList.Print()
        Catch ex As Exception
            ' Print errors are shown to the user instead of being dropped.
            MessageBox.Show(ex.Message)
        End Try
    End Sub

#End Region
End Class
