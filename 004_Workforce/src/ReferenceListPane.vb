' A pane that lists reference records in a grid and lets the user create, open, delete, select all
' and print them. The form's Load event starts it: the cursor is set to wait, RefreshGrid is
' queued, and the grid and context-menu handlers are wired. Refresh builds a condition from
' mWhereString, queries through a ReferenceFacade and binds the returned table to the grid. Reload
' and Databind both reach that same Refresh through LoadData. Create, open and delete each query
' the grid again afterwards, and Open then reselects the edited row by its ReferenceID.
#Region " Imports "
Imports Framework.Gui
#End Region

Friend Class ReferenceListPane
    Inherits BaseListPane

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        AddHandler Me.Load, AddressOf ReferenceListPane_Load
    End Sub

    Private Sub ReferenceListPane_Load(ByVal sender As Object, ByVal e As System.EventArgs)
        RefreshWithWaitCursor()

    End Sub

    'Our Delegate
    Public Delegate Sub RefreshCallback()

    ''' <summary>
    ''' Handlers are added each time this runs, so it must run once per pane; only the Load event
    ''' calls it here. RefreshGrid is queued with BeginInvoke, and it resets the cursor after the
    ''' grid loads.
    ''' </summary>
    Public Sub RefreshWithWaitCursor()
        Me.Cursor = Cursors.WaitCursor

        ' BeginInvoke only posts the call to the form's message queue, so InstanceWiring on the
        ' next line runs before the query and this method returns before the grid is filled.
        Me.BeginInvoke(New RefreshCallback(AddressOf RefreshGrid))

        InstanceWiring()
    End Sub

    Private Sub RefreshGrid()
        Refresh()
        Me.Cursor = Cursors.Default
    End Sub

#Region "Background Threading Reload"
    Public Overrides Sub Databind(ByVal entity As Object)
        LoadData()

    End Sub

    Private Sub LoadData()
        ' The space separates a caller's condition from the "Order By" that Refresh appends; for
        ' example, Reload("X=1") yields "X=1 Order By " followed by the column name.
        mWhereString &= " "
        RefreshGrid()

    End Sub

    ''' <summary>
    ''' Holds the filter text passed to Reload; while it is empty, Refresh uses its default
    ''' condition.
    ''' </summary>
    Private mWhereString As String = String.Empty

    Public Overrides Sub Reload(ByVal whereString As String)
        mWhereString = whereString
        LoadData()
    End Sub
#End Region

    Public Overrides Sub Check()
    End Sub

    Public Overrides Sub UnCheck()
    End Sub

    Public Overrides Sub Refresh()
        ' On any failure the message is shown, leaving the grid with its previous rows.
        Try
            Dim dr As Schema.ReferenceTable

            Dim collectionDAO As New Database.ReferenceFacade

            ' The default condition ends with a space so "Order By" can be appended. A non-empty
            ' mWhereString replaces it, and LoadData has added its space.
            Dim refSql As String = "1=1 "
            If mWhereString.Length <> 0 Then
                refSql = mWhereString
            End If
            refSql &= "Order By " & Database.Columns.Reference.Name
            dr = collectionDAO.GetReferenceTableWhere(refSql)

            ReferenceList.DataBind(dr)


        Catch ex As Exception
            MessageBox.Show(ex.Message)

        End Try


    End Sub

#Region " Instance Wiring "
    Private Sub InstanceWiring()

        AddHandler ReferenceList.SelectionChanged, AddressOf OnReferenceSelectionChanged
        AddHandler ReferenceList.DoubleClick, AddressOf OnReferenceDoubleClick

        AddHandler cmiNew.Click, AddressOf OnCmiNewClick
        AddHandler cmiDelete.Click, AddressOf OnCmiDeleteClick
        AddHandler cmiSelectAll.Click, AddressOf OnCmiSelectAllClick
        AddHandler cmiPrint.Click, AddressOf OnCmiPrintClick
        ' The Open menu item shares the double-click handler, so both paths end in Open.
        AddHandler cmiOpen.Click, AddressOf OnReferenceDoubleClick

    End Sub

    Private Sub OnReferenceSelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub OnCmiNewClick(ByVal sender As Object, ByVal e As System.EventArgs)
        CreateNew()
    End Sub

    Private Sub OnCmiDeleteClick(ByVal sender As Object, ByVal e As System.EventArgs)
        Delete()
    End Sub

    Public Overrides Sub Delete()

        Try
            ' With nothing selected, no delete is attempted and the grid is not queried again.
            If ReferenceList.SelectedRows.Count <= 0 Then
                Exit Sub
            End If

            Dim collectionDAO As New Database.ReferenceFacade

            For i As Integer = 0 To ReferenceList.SelectedRows.Count - 1
                ' Each row has its own Try, so one failed delete shows its message and the loop
                ' goes on with the remaining rows.
                Try
                    Dim dgvr As DataGridViewRow = ReferenceList.SelectedRows(i)
                    ' Each grid row's Tag carries the ReferenceRow it was bound from, and its
                    ' ReferenceID identifies the record to delete.
                    Dim refRow As Schema.ReferenceRow = ReferenceList.SelectedRows(i).Tag

                    collectionDAO.DeleteReference(refRow.ReferenceID)
                Catch ex As Exception
                    MessageBox.Show(ex.Message)
                End Try
            Next
            ' The grid is queried once, after all the deletes, so the removed rows leave the list.
            Refresh()
        Catch ex As Exception

        End Try

    End Sub
    Private Sub OnCmiSelectAllClick(ByVal sender As Object, ByVal e As System.EventArgs)
        SelectAll()
    End Sub
    Public Overrides Sub SelectAll()
        ReferenceList.SelectAll()
    End Sub


    Private Sub OnCmiPrintClick(ByVal sender As Object, ByVal e As EventArgs)
        Try
            ' Printing is skipped when no row is selected.
            If ReferenceList.SelectedRows.Count <= 0 Then
                Exit Sub
            End If

            Print()

        Catch ex As Exception

        End Try

    End Sub
    Private Sub OnReferenceDoubleClick(ByVal sender As Object, ByVal e As EventArgs)
        Open()
    End Sub
    Public Overrides Sub CreateNew()
        Try
            ' A new empty Reference goes to the same editor form that Open uses, and the grid is
            ' queried again after the modal dialog closes whether or not anything was saved.
            Dim blankReference As New Common.Business.Reference
            Dim win As New ReferenceForm(blankReference)
            win.ShowDialog()
            win.Dispose()
            Refresh()

        Catch ex As Exception

        End Try
    End Sub
    Public Overrides Sub Open()
        Try
            Dim win As ReferenceForm
            If ReferenceList.SelectedRows.Count <= 0 Then
                Exit Sub
            End If
            ' The old position is kept as the fallback in case the edited row is not found after
            ' the grid is refreshed.
            lastindex = ReferenceList.SelectedRows(0).Index
            Dim drRef As Schema.ReferenceRow = ReferenceList.SelectedRows(0).Tag
            win = New ReferenceForm(New Common.Business.Reference(drRef))
            win.ShowDialog()
            win.Dispose()
            Refresh()
            ' Refresh rebinds every row, so the edited record is located again by its ReferenceID;
            ' if a change moved it from index 3 to index 0 in the sorted list, lastindex becomes
            ' 0.
            For Each objRow As DataGridViewRow In ReferenceList.Rows
                If CType(objRow.Tag, Schema.ReferenceRow).ReferenceID = drRef.ReferenceID Then lastindex = objRow.Index
            Next
            With ReferenceList
                .Rows(0).Selected = False
                .Rows(lastindex).Selected = True
                ' Setting CurrentCell also moves the grid's focus to the reselected row and
                ' scrolls it into view.
                .CurrentCell = .Rows(lastindex).Cells(0)
            End With
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Carries the selected row's index between the steps of Open.
    ''' </summary>
    Dim lastindex As Integer = 0
    Public Overrides Sub Print()
        Try

            ReferenceList.Print()
        Catch ex As Exception
            MessageBox.Show(ex.Message)

        End Try
    End Sub

#End Region

End Class
