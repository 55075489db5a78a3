' Shows log types in a grid pane and lets the user create, open, delete, select all and print
' them. The rows are fetched through the database facade with an optional filter and sorted by
' name. Loading the pane queues a refresh under a wait cursor and wires the list and menu events.
' Each edit goes through a modal LogTypeForm, and then Refresh rebinds the grid. Reload,
' ApplyFilter and Refresh share the filter in sWhereClause, and each grid row carries its
' Schema.LogTypeRow in Tag, which Delete and Open read back.
Imports Microsoft.VisualBasic
Imports Framework
Imports Common
Imports Facade = Database

Friend NotInheritable Class LogTypePane
  Inherits Framework.Gui.BaseListPane

  ''' <summary>
  ''' Index of the row that Open selects again after the grid is rebound.
  ''' </summary>
  Private iLastRowIndex As Integer = 0
  Private m_CurrentLog As Common.Business.Log
  Private sWhereClause As String = String.Empty

  Public Sub New()

    'Required for Windows.Forms Class Composition Designer support
    InitializeComponent()

    ' Every Load of the pane queries again, so log types added since the last load appear.
    AddHandler Load, AddressOf PickUpNewlyAddedLogTypes
  End Sub

  Private Sub PickUpNewlyAddedLogTypes(ByVal sender As Object, ByVal e As EventArgs)
    LoadWithWaitCursor()
  End Sub

  Public Sub LoadWithWaitCursor()
    Cursor = Cursors.WaitCursor
    ' BeginInvoke only queues the refresh, so the cursor is reset after the query runs and the
    ' wait cursor covers loading.
    BeginInvoke(New RefreshCallback(AddressOf RefreshList))
    SetupEventHooks()
  End Sub

  Private Sub RefreshList()
    Refresh()
    Cursor = Cursors.Default
  End Sub

  Public Overrides Sub Databind(ByVal source As Object)
    ' A source that is not a Log leaves the previous m_CurrentLog in place.
    If TypeOf source Is Common.Business.Log Then
      m_CurrentLog = CType(source, Common.Business.Log)
    End If

    ApplyFilter()
  End Sub

  Private Sub ApplyFilter()
    sWhereClause = " AND " & sWhereClause
    RefreshList()
  End Sub

  Public Overloads Overrides Sub Reload(ByVal sWhere As String)
    sWhereClause = sWhere
    ApplyFilter()
  End Sub

  Public Overrides Sub Check()
  End Sub

  Public Overrides Sub UnCheck()
  End Sub

  Public Overrides Sub Refresh()

    Try
      Dim oLogTypeTable As Schema.LogTypeTable
      Dim oFacade As New Facade.LogTypeFacade()

      ' The 1 = 1 placeholder keeps the query valid when no filter is set, so ORDER BY always
      ' follows a condition.
      Dim WhereClause As String = "1 = 1"
      If sWhereClause.Length > 0 Then
        WhereClause = sWhereClause
      End If

      WhereClause = WhereClause & " ORDER BY " & Facade.Columns.LogType.Name

      oLogTypeTable = oFacade.GetLogTypeTableWhere(WhereClause)

      LogTypeList.DataBind(oLogTypeTable)

    Catch ex As Exception
      MessageBox.Show(ex.Message)
    End Try
  End Sub

#Region "Event Handlers"

  Private Sub SetupEventHooks()
    AddHandler LogTypeList.SelectionChanged, AddressOf OnListItemsSelect
    AddHandler LogTypeList.DoubleClick, AddressOf OnOpen

    AddHandler NewMenuItem.Click, AddressOf OnCreateNew
    AddHandler DeleteMenuItem.Click, AddressOf OnDelete
    AddHandler SelectAllMenuItem.Click, AddressOf OnSelectAll
    AddHandler PrintMenuItem.Click, AddressOf OnPrint
    AddHandler OpenMenuItem.Click, AddressOf OnOpen

  End Sub

  Private Sub OnListItemsSelect(ByVal sender As Object, ByVal e As EventArgs)
  End Sub

  Private Sub OnCreateNew(ByVal sender As Object, ByVal e As EventArgs)
    CreateNew()
  End Sub

  Private Sub OnDelete(ByVal sender As Object, ByVal e As EventArgs)
    Delete()
  End Sub

  Public Overrides Sub Delete()
    Try
      If LogTypeList.SelectedRows.Count <= 0 Then
        Exit Sub
      End If

      Dim oLogTypeFacade As New Facade.LogTypeFacade()

      Dim i As Integer
      Dim r As DataGridViewRow = Nothing
      For i = 0 To LogTypeList.SelectedRows.Count - 1

        ' The inner Try reports a failed delete and lets the loop go on with the remaining
        ' selected rows, and the grid is refreshed once after all of them.
        Try
          r = LogTypeList.SelectedRows(i)

          Dim oLogTypeRow As Schema.LogTypeRow = CType(LogTypeList.SelectedRows(i).Tag, Schema.LogTypeRow)

          oLogTypeFacade.DeleteLogType(oLogTypeRow.LogTypeID)
        Catch ex As Exception
          MessageBox.Show(ex.Message)
        End Try
      Next i

      Refresh()
    Catch ex As Exception
    End Try
  End Sub

  Private Sub OnSelectAll(ByVal sender As Object, ByVal e As EventArgs)
    SelectAll()
  End Sub

  Public Overrides Sub SelectAll()
    LogTypeList.SelectAll()
  End Sub

  Private Sub OnPrint(ByVal sender As Object, ByVal e As EventArgs)
    Try
      ' Nothing is printed when no row is selected.
      If LogTypeList.SelectedRows.Count <= 0 Then
        Exit Sub
      End If

      Print()
    Catch ex As Exception
    End Try
  End Sub

  Private Sub OnOpen(ByVal sender As Object, ByVal e As EventArgs)
    Open()
  End Sub

#End Region

  Public Overrides Sub CreateNew()
    Try
      Dim oLogType As Common.Business.LogType = New Common.Business.LogType
      Dim oDialog As New LogTypeForm(oLogType)
      oDialog.ShowDialog()
      oDialog.Dispose()
      ' The grid is reloaded after the dialog closes, whether or not a log type was saved.
      Refresh()
    Catch ex As Exception
    End Try
  End Sub

  Public Overrides Sub Open()
    Try
      If LogTypeList.SelectedRows.Count <= 0 Then
        Exit Sub
      End If

      ' The index before the dialog is the fallback if the reopened row is not found after the
      ' refresh.
      iLastRowIndex = LogTypeList.SelectedRows(0).Index

      Dim oLogTypeRow As Schema.LogTypeRow = CType(LogTypeList.SelectedRows(0).Tag, Schema.LogTypeRow)

      Dim oDialog As New LogTypeForm(New Common.Business.LogType(oLogTypeRow))
      oDialog.ShowDialog()
      oDialog.Dispose()

      Refresh()
      ' Rebinding re-sorts by name, so the row's new index is found by LogTypeID. For example,
      ' renaming B to A moves it from index 1 to index 0.
      For Each objRow As DataGridViewRow In LogTypeList.Rows
        If CType(objRow.Tag, Schema.LogTypeRow).LogTypeID = oLogTypeRow.LogTypeID Then iLastRowIndex = objRow.Index
      Next

      With LogTypeList

        ' Row 0 is deselected before the reopened row is selected and made current. Any exception
        ' here, such as one from an empty grid, is swallowed by the Catch.
        .Rows(0).Selected = False
        .Rows(iLastRowIndex).Selected = True

        .CurrentCell = .Rows(iLastRowIndex).Cells(0)
      End With

    Catch ex As Exception
    End Try
  End Sub

  Public Overrides Sub Print()
    Try
      LogTypeList.Print()
    Catch ex As Exception
      MessageBox.Show(ex.Message)
    End Try
  End Sub

  ''' <summary>
  ''' A parameterless delegate that lets LoadWithWaitCursor queue RefreshList through BeginInvoke.
  ''' </summary>
  Public Delegate Sub RefreshCallback()

End Class
