' Shows document types in a grid pane, loaded through the database facade with an optional where
' clause and sorted by name. Loading starts from the form's Load event, which queues the grid
' refresh through BeginInvoke and then attaches the grid and context-menu handlers. Reload stores
' a caller's filter in sql; ApplyFilter prefixes it, and Refresh then uses it in place of the
' default positive-ID clause. The new, open and delete actions call the facade or a modal
' DocumentTypeForm and then re-query the grid so it matches the database.
Imports Common
Imports System.Windows.Forms
Imports Framework.Gui

Partial Friend NotInheritable Class DocumentTypeListPane : Inherits BaseListPane

  ' Fields
  Private rowToSelect As Integer = 0
  ''' <summary>
  ''' Where clause set by Reload; while it is empty, Refresh uses its default clause instead.
  ''' </summary>
  Private sql As String = [String].Empty

  ' Methods
  Public Sub New()
    MyBase.New()
    Me.InitializeComponent()
    AddHandler Me.Load, AddressOf Me.DocumentTypeListPane_Load
  End Sub

  Private Sub DocumentTypeListPane_Load(ByVal sender As Object, ByVal e As System.EventArgs)
    Me.LoadDocumentTypes()
  End Sub

  Public Sub LoadDocumentTypes()
    Me.Cursor = Cursors.WaitCursor
    ' BeginInvoke queues the refresh on the UI message loop, so the query runs after the current
    ' Load handler returns; TableRefresh puts the cursor back to the default when it finishes.
    Me.BeginInvoke(New RefreshCallback(AddressOf Me.TableRefresh))
    Me.WireEvents()
  End Sub

  Private Sub TableRefresh()
    Me.Refresh()
    Me.Cursor = Cursors.Default
  End Sub

  Public Overrides Sub Databind(ByVal ds As Object)
    Me.ApplyFilter()
  End Sub

  Private Sub ApplyFilter()
    If Me.sql.Length > 0 Then Me.sql = "1=1 AND " + Me.sql
    Me.TableRefresh()
  End Sub

  Public Overloads Overrides Sub Reload(ByVal where As String)
    Me.sql = where
    Me.ApplyFilter()
  End Sub

  Public Overrides Sub Check()
  End Sub

  Public Overrides Sub UnCheck()
  End Sub

  Public Overloads Overrides Sub Refresh()
    Try
      Dim dt As Schema.DocumentTypeTable
      Dim df As Database.DocumentTypeFacade = New Database.DocumentTypeFacade

      ' The default clause keeps only rows whose ID is greater than zero.
      Dim myWhere As String = "0 < " + _
                              Database.Columns.DocumentType.DocumentTypeID
      ' A non-empty filter replaces the default clause entirely. For example, "X" becomes
      ' "1=1 AND X Order By Name".
      If sql.Length > 0 Then
        myWhere = sql
      End If

      myWhere = myWhere + " Order By " + Database.Columns.DocumentType.Name
      dt = df.GetDocumentTypeTableWhere(myWhere)

      Me.DocumentTypeList.DataBind(dt)
    Catch ex As Exception
      MessageBox.Show(ex.Message)
    End Try
  End Sub

  Private Sub WireEvents()
    AddHandler Me.DocumentTypeList.SelectionChanged, AddressOf Me.DocumentTypeListSelectionChanged
    AddHandler Me.DocumentTypeList.DoubleClick, AddressOf Me.cmiOpen_Click

    AddHandler Me.cmiNew.Click, AddressOf Me.cmiNew_Click
    AddHandler Me.cmiDelete.Click, AddressOf Me.cmiDelete_Click
    AddHandler Me.cmiSelectAll.Click, AddressOf Me.cmiSelectAll_Click
    AddHandler Me.cmiPrint.Click, AddressOf Me.cmiPrint_Click
    AddHandler Me.cmiOpen.Click, AddressOf Me.cmiOpen_Click
  End Sub

  Private Sub DocumentTypeListSelectionChanged(ByVal sender As Object, ByVal e As EventArgs)
  End Sub

  Private Sub cmiNew_Click(ByVal sender As Object, ByVal e As EventArgs)
    Me.CreateNew()
  End Sub

  Private Sub cmiDelete_Click(ByVal sender As Object, ByVal e As EventArgs)
    Me.Delete()
  End Sub

  Public Overrides Sub Delete()
    Try
      If Me.DocumentTypeList.SelectedRows.Count <= 0 Then Return

      Dim df As New Database.DocumentTypeFacade
      Dim i As Integer
      Dim Row As Windows.Forms.DataGridViewRow = Nothing

      ' Each selected row's Tag holds its schema row. If deleting one row fails, its message is
      ' shown and the loop goes on with the next row; the grid is re-queried once after the loop.
      For i = 0 To Me.DocumentTypeList.SelectedRows.Count - 1
        Try
          Row = Me.DocumentTypeList.SelectedRows(i)
          Dim myDocumentType As Schema.DocumentTypeRow = Me.DocumentTypeList.SelectedRows(i).Tag
          df.DeleteDocumentType(myDocumentType.DocumentTypeID)
        Catch ex As Exception
          MessageBox.Show(ex.Message)
        End Try
      Next i

      Me.Refresh()

    Catch ex As Exception

    End Try
  End Sub

  Private Sub cmiSelectAll_Click(ByVal sender As Object, ByVal e As EventArgs)
    Me.SelectAll()
  End Sub

  Public Overrides Sub SelectAll()
    Me.DocumentTypeList.SelectAll()
  End Sub

  Private Sub cmiPrint_Click(ByVal sender As Object, ByVal e As EventArgs)
    Try
      ' Printing is skipped when no row is selected.
      If Me.DocumentTypeList.SelectedRows.Count <= 0 Then Return
      Me.Print()
    Catch ex As Exception
    End Try
  End Sub

  Private Sub cmiOpen_Click(ByVal sender As Object, ByVal e As EventArgs)
    Me.Open()
  End Sub

  Public Overrides Sub CreateNew()
    Try
      Dim newDocumentType As New Common.Business.DocumentType
      Dim dlg As New DocumentTypeForm(newDocumentType)
      ' The dialog is modal. The grid is re-queried whatever the dialog's result, so a saved type
      ' shows up in its place by name.
      dlg.ShowDialog()
      dlg.Dispose()
      Me.Refresh()
    Catch ex As Exception
    End Try
  End Sub

  Public Overrides Sub Open()
    Try
      If Me.DocumentTypeList.SelectedRows.Count <= 0 Then Return

      ' The current index is kept as a fallback. After the re-query, the loop below looks up the
      ' same ID, because sorting by name may move the row.
      Me.rowToSelect = Me.DocumentTypeList.SelectedRows(0).Index

      Dim doc As Schema.DocumentTypeRow = Me.DocumentTypeList.SelectedRows(0).Tag
      Dim dlg As New DocumentTypeForm(New Common.Business.DocumentType(doc))
      dlg.ShowDialog()
      dlg.Dispose()
      Me.Refresh()
      For Each objRow As DataGridViewRow In Me.DocumentTypeList.Rows
        If CType(objRow.Tag, Schema.DocumentTypeRow).DocumentTypeID = doc.DocumentTypeID Then Me.rowToSelect = objRow.Index
      Next
      With Me.DocumentTypeList
        ' Clears the first-row selection before selecting and focusing the remembered row.
        .Rows(0).Selected = False
        .Rows(Me.rowToSelect).Selected = True
        .CurrentCell = .Rows(Me.rowToSelect).Cells(0)
      End With
    Catch ex As Exception

    End Try
  End Sub

  Public Overrides Sub Print()
    Try
      Me.DocumentTypeList.Print()
    Catch ex As Exception
      MessageBox.Show(ex.Message)
    End Try
  End Sub

  ''' <summary>
  ''' Its parameterless signature matches TableRefresh for the BeginInvoke call.
  ''' </summary>
  Public Delegate Sub RefreshCallback()

End Class
