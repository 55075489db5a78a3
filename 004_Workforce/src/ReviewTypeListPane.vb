' Shows review types in a grid, filtered by a where clause and sorted by name, and lets the user
' create, open, delete, select all and print them from a context menu. Loading posts the binding
' to the UI queue and wires the grid and menu handlers. Refresh is the one path that queries the
' facade and rebinds the grid, and CreateNew, Open and Delete each end by calling it. m_Filter is
' the shared state: Reload sets it, and Refresh reads it and falls back to all positive IDs when
' it is empty.
Imports Framework.Gui

Partial Class ReviewTypeListPane
    Inherits BaseListPane

    ''' <summary>
    ''' Grid row index to reselect after Open rebinds; it starts as the first selected row and moves
    ''' to wherever the same ID lands.
    ''' </summary>
    Private intCurrentSelectedItem As Integer = 0
    ''' <summary>
    ''' Complete where clause that replaces the default in Refresh; empty means the default is used.
    ''' </summary>
    Private m_Filter As String = String.Empty

    Public Sub New()
        MyBase.New()

        InitializeComponent()
        AddHandler Me.Load, AddressOf ReviewTypeListPane_Load
    End Sub

    Private Sub ReviewTypeListPane_Load(ByVal sender As Object, ByVal e As EventArgs)
        LoadReviewTypes()
    End Sub

    Public Delegate Sub RefreshHandler()

    Public Sub LoadReviewTypes()
        Me.Cursor = Cursors.WaitCursor
        ' Binding is posted to the UI message queue, so it runs only after this method returns, and
        ' it restores the cursor.
        Me.BeginInvoke(New RefreshHandler(AddressOf Binding))
        ' AddHandler does not check for duplicates, so each extra call to LoadReviewTypes makes
        ' every menu item and grid event run its handler one more time.
        AddHandlers()
    End Sub
    Private Sub Binding()
        Refresh()
        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' The parameter is ignored; the grid is rebound with whatever filter is current.
    ''' </summary>
    Public Overrides Sub Databind(ByVal param As Object)

        ApplyFilter()

    End Sub
    Private Sub ApplyFilter()
        Binding()
    End Sub

    Public Overrides Sub Reload(ByVal name As String)
        ' The name is appended as it stands, so it must be empty or begin with a connector; an
        ' empty name gives the same rows as the default.
        m_Filter = "ReviewTypeID>0 " + name
        ApplyFilter()
    End Sub

    Public Overrides Sub Check()
    End Sub
    Public Overrides Sub UnCheck()
    End Sub
    Public Overloads Overrides Sub Refresh()

        Dim m_ReviewType As Schema.ReviewTypeTable
        Try
            Dim m_ReviewTypeFacade As New Database.ReviewTypeFacade()
            Dim m_Where As String = "ReviewTypeID>0 "

            ' A set filter replaces the default clause completely, and the name ordering is
            ' appended to whichever clause is used.
            If (m_Filter.Length > 0) Then
                m_Where = m_Filter
            End If
            m_Where += " ORDER BY " & Database.Columns.ReviewType.Name
            m_ReviewType = m_ReviewTypeFacade.GetReviewTypeTableWhere(m_Where)

            Me.ReviewTypeList.DataBind(m_ReviewType)

        Catch exp As Exception
            ' On failure the grid keeps its previous rows.
            MessageBox.Show(exp.Message)

        End Try

    End Sub

    Private Sub AddHandlers()
        AddHandler ReviewTypeList.SelectionChanged, AddressOf ReviewTypeList_SelectionChanged
        AddHandler ReviewTypeList.DoubleClick, AddressOf OnOpen
        AddHandler cmiNew.Click, AddressOf OnNew
        AddHandler cmiDelete.Click, AddressOf OnDelete
        AddHandler cmiSelectAll.Click, AddressOf OnSelectAll
        AddHandler cmiPrint.Click, AddressOf OnPrint
        AddHandler cmiOpen.Click, AddressOf OnOpen
    End Sub

    Private Sub ReviewTypeList_SelectionChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub OnNew(ByVal sender As System.Object, ByVal e As System.EventArgs)
        CreateNew()
    End Sub
    Private Sub OnDelete(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Delete()
    End Sub
    Public Overloads Overrides Sub Delete()
        Try
            ' With nothing selected, nothing is deleted and the grid is not rebound.
            If (Me.ReviewTypeList.SelectedRows.Count <= 0) Then Return

            Dim m_ReviewTypeFacade As New Database.ReviewTypeFacade()
            Dim index As Integer
            Dim m_pdata As DataGridViewRow = Nothing
            For index = 0 To Me.ReviewTypeList.SelectedRows.Count - 1
                ' Each row has its own handler, so one failed delete shows its message and the
                ' loop goes on to the remaining rows.
                Try

                    m_pdata = Me.ReviewTypeList.SelectedRows(index)

                    Dim m_ReviewTypeRow As Schema.ReviewTypeRow = CType(Me.ReviewTypeList.SelectedRows(index).Tag, Schema.ReviewTypeRow)

                    m_ReviewTypeFacade.DeleteReviewType(m_ReviewTypeRow.ReviewTypeID)
                Catch delException As Exception
                    MessageBox.Show(delException.Message)

                End Try

            Next
            ' The grid is rebound only after the loop, so SelectedRows stays stable while it is
            ' being walked.
            Refresh()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub OnSelectAll(ByVal sender As System.Object, ByVal e As System.EventArgs)
        SelectAll()
    End Sub
    Public Overloads Overrides Sub SelectAll()
        Me.ReviewTypeList.SelectAll()
    End Sub
    Private Sub OnPrint(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            ' Only the menu path requires a selection; Print itself shows its own errors.
            If (Me.ReviewTypeList.SelectedRows.Count <= 0) Then Return
            Print()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub OnOpen(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Open()
    End Sub

    Public Overrides Sub CreateNew()
        Try
            ' A blank business object opens the editor in create mode, and the grid is refreshed
            ' whether the dialog saved or was cancelled.
            Dim m_ReviewType As New Common.Business.ReviewType()
            Dim m_ReviewTypeForm As New ReviewTypeEditForm(m_ReviewType)
            m_ReviewTypeForm.ShowDialog()
            m_ReviewTypeForm.Dispose()
            Refresh()
        Catch exp As Exception
        End Try
    End Sub

    Public Overrides Sub Open()

        Try

            If (Me.ReviewTypeList.SelectedRows.Count <= 0) Then Return
            ' The type is found again by ID, because rows are sorted by name and a renamed type
            ' may sit elsewhere after Refresh. If it is gone and the list shrank below this index,
            ' the reselect throws and is swallowed.
            intCurrentSelectedItem = Me.ReviewTypeList.SelectedRows(0).Index
            Dim m_ReviewTypeRow As Schema.ReviewTypeRow = CType(Me.ReviewTypeList.SelectedRows(0).Tag, Schema.ReviewTypeRow)
            Dim m_ReviewTypeForm As New ReviewTypeEditForm(New Common.Business.ReviewType(m_ReviewTypeRow))
            m_ReviewTypeForm.ShowDialog()
            m_ReviewTypeForm.Dispose()
            Refresh()
            For Each objRow As DataGridViewRow In Me.ReviewTypeList.Rows
                If CType(objRow.Tag, Schema.ReviewTypeRow).ReviewTypeID = m_ReviewTypeRow.ReviewTypeID Then intCurrentSelectedItem = objRow.Index
            Next
            With Me.ReviewTypeList
                ' If the grid is empty after the refresh, this throws and the reselect is skipped
                ' silently.
                .Rows(0).Selected = False
                .Rows(intCurrentSelectedItem).Selected = True
                .CurrentCell = .Rows(intCurrentSelectedItem).Cells(0)
            End With
        Catch exp As Exception

        End Try
    End Sub

    Public Overrides Sub Print()
        Try
            Me.ReviewTypeList.Print()
        Catch ex As Exception
            MessageBox.Show(ex.Message)

        End Try
    End Sub


End Class
