''' <summary>
''' A list pane that loads positions from the database into a grid, sorted by name and optionally
''' filtered, and routes grid and context-menu events to create, open, delete, select-all and print.
''' On load, RefreshView defers the query through BeginInvoke and then wires the event handlers.
''' Reload stores a filter that every later Refresh reads. CreateNew and Open show a modal
''' PositionForm and re-query once it closes. Delete removes the selected positions one at a time
''' through the facade and then re-queries.
''' </summary>
Friend NotInheritable Class PositionPane
  Inherits Framework.Gui.BaseListPane

  ''' <summary>
  ''' The grid row to reselect after Open rebinds the list; it keeps its value between calls.
  ''' </summary>
  Private iSelectedIndex As Integer = 0
  ''' <summary>
  ''' An empty value means no filter, so Refresh falls back to "(1=1)" on its own.
  ''' </summary>
  Private sFilterWhereClause As String = String.Empty

  Public Sub New()
    MyBase.New()

    'This call is required by the Windows Form Designer.
    InitializeComponent()

    AddHandler Me.Load, AddressOf ListPaneLoad
  End Sub

#Region "Load and initialise list"

  Private Sub ListPaneLoad(ByVal sender As Object, ByVal e As System.EventArgs)
    RefreshView()
  End Sub
  Public Sub RefreshView()
    Me.Cursor = Cursors.WaitCursor
    ' The query runs later on the UI thread, after this method returns, and the cursor is
    ' restored after it.
    Me.BeginInvoke(New RefreshDelegate(AddressOf refreshDG))
    AddEvents()
  End Sub

  Private Sub refreshDG()
    Refresh()
    Me.Cursor = Cursors.Default
  End Sub
#End Region

  ''' <summary>
  ''' The source argument is ignored; the list is re-queried with the stored filter.
  ''' </summary>
  Public Overrides Sub Databind(ByVal source As Object)

    ReloadPositions()

  End Sub
  Private Sub ReloadPositions()

    ' refreshDG is called rather than Refresh so the cursor is also reset to the default.
    Me.refreshDG()

  End Sub
  Public Overrides Sub Reload(ByVal filter As String)

    ' The filter is appended after "(1=1) ", so it must start with a connector; "AND Grade
    ' = 3" becomes "(1=1) AND Grade = 3 ORDER BY Name".
    sFilterWhereClause = "(1=1) " & filter

    ReloadPositions()

  End Sub

  Public Overrides Sub Check()
  End Sub

  Public Overrides Sub UnCheck()
  End Sub

  Public Overrides Sub Refresh()

    Try
      Dim results As Schema.PositionTable
      Dim svc As New Database.PositionFacade
      ' With no filter the text becomes "(1=1) ORDER BY " plus the name column, so the clause is
      ' never empty.
      Dim strSQL As String = "(1=1)"
      If sFilterWhereClause.Length > 0 Then
        strSQL = sFilterWhereClause
      End If
      strSQL = strSQL & " ORDER BY " & Database.Columns.Position.Name
      results = svc.GetPositionTableWhere(strSQL)
      Me.PositionList.DataBind(results)
    Catch ex As Exception
      ' On failure the message is shown and the grid keeps whatever it last displayed.
      MessageBox.Show(ex.Message)

    End Try
  End Sub

#Region "Add Events to the objects in the list"
  Private Sub AddEvents()
    AddHandler PositionList.SelectionChanged, AddressOf SelectionChanged
    AddHandler PositionList.DoubleClick, AddressOf OpenDoc
    AddHandler cmiNew.Click, AddressOf DocNew
    AddHandler cmiDelete.Click, AddressOf DeleteDoc
    AddHandler cmiSelectAll.Click, AddressOf SelectAllDoc
    AddHandler cmiPrint.Click, AddressOf PrintDoc
    AddHandler cmiOpen.Click, AddressOf OpenDoc
  End Sub

  Private Sub SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs)
  End Sub

  Private Sub DocNew(ByVal sender As Object, ByVal e As System.EventArgs)
    Me.CreateNew()
  End Sub

  Private Sub DeleteDoc(ByVal sender As Object, ByVal e As System.EventArgs)
      Delete()
  End Sub

  Public Overrides Sub Delete()
    Dim svc As Database.PositionFacade
    Dim position As Schema.PositionRow
    Dim intCount As Int32
    Try
      If Not (Me.PositionList.SelectedRows.Count > 0) Then Exit Sub
      svc = New Database.PositionFacade
      Dim row As DataGridViewRow = Nothing
      ' Each deletion has its own Try, so one failed row is reported and the loop goes on to the
      ' rest. The list is re-queried only once, after the loop.
      For intCount = 0 To Me.PositionList.SelectedRows.Count - 1
        Try
          row = Me.PositionList.SelectedRows.Item(intCount)
          ' The row's Tag is expected to hold the Schema.PositionRow that was bound to it.
          position = Me.PositionList.SelectedRows(intCount).Tag
          svc.DeletePosition(position.PositionID)
        Catch ex As Exception
          MessageBox.Show(ex.Message)

        End Try
      Next
      Refresh()
    Catch ex As Exception

    End Try
  End Sub

  Private Sub SelectAllDoc(ByVal sender As Object, ByVal e As System.EventArgs)
    SelectAll()
  End Sub

  Public Overrides Sub SelectAll()
    Me.PositionList.SelectAll()
  End Sub


  Private Sub PrintDoc(ByVal sender As Object, ByVal e As System.EventArgs)
    Try
      ' The public Print does not check the selection, so the guard here stops menu printing of an
      ' empty selection.
      If Not (Me.PositionList.SelectedRows.Count > 0) Then Exit Sub
      Print()
    Catch ex As Exception

    End Try
  End Sub

  Private Sub OpenDoc(ByVal sender As Object, ByVal e As System.EventArgs)
    Open()
  End Sub

  ' ########### Create a New Position
  Public Overrides Sub CreateNew()
    Try

      ' The dialog's result is not checked, so the list is re-queried even when the form is
      ' cancelled.
      Dim position As New Common.Business.Position
      Dim frm As New PositionForm(position)
      frm.ShowDialog()
      frm.Dispose()
      Refresh()
    Catch ex As Exception

    End Try

  End Sub

  ' ############ Open/Edit Selected Position
  Public Overrides Sub Open()
    Dim frm As PositionForm
    Dim position As Schema.PositionRow
    Try

      If Not (Me.PositionList.SelectedRows.Count > 0) Then Exit Sub

      ' The index is saved because Refresh rebinds the grid. Afterwards the position is found
      ' again by its ID, since a rename may change the sort order.
      iSelectedIndex = Me.PositionList.SelectedRows.Item(0).Index
      position = Me.PositionList.SelectedRows(0).Tag

      frm = New PositionForm(New Common.Business.Position(position))
      frm.ShowDialog()
      frm.Dispose()
      Refresh()
      ' If the edited position is no longer in the list, the index saved before the dialog is
      ' reused.
      For Each objRow As DataGridViewRow In Me.PositionList.Rows
        If CType(objRow.Tag, Schema.PositionRow).PositionID = position.PositionID Then iSelectedIndex = objRow.Index
      Next

      With Me.PositionList
        ' If the grid is empty, Rows.Item(0) throws and the empty Catch ends the method quietly.
        .Rows.Item(0).Selected = False
        .Rows.Item(iSelectedIndex).Selected = True
        ' Setting CurrentCell moves the grid's focus to the reselected row, not just its
        ' highlight.
        .CurrentCell = .Rows.Item(iSelectedIndex).Cells(0)
      End With
    Catch ex As Exception

    End Try
  End Sub
#End Region

  Public Overrides Sub Print()
    Try

      Me.PositionList.Print()

    Catch ex As Exception
      MessageBox.Show(ex.Message)

    End Try

  End Sub

  ''' <summary>
  ''' Its signature matches refreshDG, so RefreshView can queue that method with BeginInvoke.
  ''' </summary>
  Public Delegate Sub RefreshDelegate()

End Class
