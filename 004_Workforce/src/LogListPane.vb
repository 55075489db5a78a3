' A grid pane that lists log entries, either all of them or only those of one document or one
' user. Databind and Reload set the shared filter string, and ApplyFilter prefixes it before
' Refresh reads it to build a WHERE clause sorted by name. Refresh then rebinds the grid through
' LogFacade. Context-menu items and double-click go to CreateNew, Open, Delete, SelectAll and
' Print. CreateNew, Open and Delete reload the grid after their change.
Imports Common.Business
Friend NotInheritable Class LogListPane
	Inherits Framework.Gui.BaseListPane
#Region "Private Class Variables"
	Dim lastitemsel As Integer = 0
	Dim Document As Document
	Dim User As User
	''' <summary>
	''' The condition text read by Refresh. Empty means no condition, so every log entry is listed.
	''' </summary>
	Dim filter As String = String.Empty


#End Region
#Region "Constructors"
	Public Sub New()
		Me.InitializeComponent()
		AddHandler Me.Load, AddressOf Me.LogListPane_Load
	End Sub


#End Region
#Region "Public Methods"
	Private Sub LogListPane_Load(ByVal sender As Object, ByVal e As EventArgs)
		Me.LoadWithWaitCursor()
	End Sub

	Public Sub LoadWithWaitCursor()
		Me.Cursor = Cursors.WaitCursor
		' BeginInvoke only queues the refresh, so the list loads after this method returns, once
		' Initialize has wired the handlers, and the cursor is reset after it.
		Me.BeginInvoke(New RefreshCallback(AddressOf Me.RefreshList))
		Me.Initialize()
	End Sub

	Private Sub RefreshList()
		Me.Refresh()
		Me.Cursor = Cursors.Default
	End Sub

	Public Overrides Sub Databind(ByVal obj As Object)
		If TypeOf obj Is Document Then
			Document = CType(obj, Document)
			' For example, a document with ID 7 gives the log DocumentID column name followed by
			' "=7".
			filter = Database.Columns.Log.DocumentID & "=" & Document.DocumentID.ToString
		End If
		If TypeOf obj Is User Then
			User = CType(obj, User)
			' Binding a user replaces any document filter, but the Document field stays set for
			' CreateNew.
			filter = Database.Columns.Log.UserID & "=" & User.UserID.ToString
		End If

		ApplyFilter()
	End Sub

	Private Sub ApplyFilter()
		' For example, "DocumentID=7" becomes "1=1 AND DocumentID=7", which Refresh uses as the
		' WHERE text.
		If filter.Length > 0 Then filter = "1=1 AND " & filter
		Me.RefreshList()
	End Sub

	''' <summary>
	''' The caller's raw condition replaces any document or user filter. The Document and User
	''' fields still preset new entries.
	''' </summary>
	Public Overrides Sub Reload(ByVal filter As String)
		Me.filter = filter
		ApplyFilter()
	End Sub

	Public Overrides Sub Check()

	End Sub

	Public Overrides Sub UnCheck()

	End Sub
	Public Overrides Sub Refresh()
		Try
			Dim table As Schema.LogTable
			Dim f As New Database.LogFacade
			Dim where As String = "1=1"
			' An empty filter falls back to "1=1", so the ORDER BY below always follows a condition.
			If filter.Length > 0 Then
				where = filter
			End If
			' The ORDER BY is appended to the condition text, so the filter must not contain its
			' own ordering.
			where = where & " ORDER BY " & Database.Columns.Log.Name
			table = f.GetLogTableWhere(where)
			Me.LogList.DataBind(table)
		Catch ex As Exception
			MessageBox.Show(ex.Message)
		End Try
	End Sub

#End Region
#Region "Private Methods"
	Private Sub Initialize()
		AddHandler Me.LogList.SelectionChanged, AddressOf Me.LogList_SelectionChanged
		AddHandler Me.LogList.DoubleClick, AddressOf Me.LogList_DoubleClick
		AddHandler cmiNew.Click, AddressOf Me.cmiNew_Click
		AddHandler cmiDelete.Click, AddressOf Me.cmiDelete_Click
		AddHandler cmiSelectAll.Click, AddressOf Me.cmiSelectAll_Click
		AddHandler cmiPrint.Click, AddressOf Me.cmiPrint_Click
		' The Open menu item shares the double-click handler.
		AddHandler cmiOpen.Click, AddressOf Me.LogList_DoubleClick
	End Sub

	Private Sub LogList_SelectionChanged(ByVal sender As Object, ByVal e As EventArgs)

	End Sub

	Private Sub cmiNew_Click(ByVal sender As Object, ByVal e As EventArgs)
		Me.CreateNew()
	End Sub

	Private Sub cmiDelete_Click(ByVal sender As Object, ByVal e As EventArgs)
		Me.Delete()
	End Sub
	Public Overrides Sub Delete()
		Try
			If LogList.SelectedRows.Count <= 0 Then
				Return
			End If
			Dim bc As New Database.LogFacade
			Dim i As Integer
			Dim row As DataGridViewRow = Nothing
			' Each selected row's Tag holds its Schema.LogRow. If one delete fails, its message is
			' shown and the loop moves on to the next row. The grid is refreshed once, after the
			' loop.
			For i = 0 To LogList.SelectedRows.Count - 1
				Try
					row = LogList.SelectedRows(i)
					Dim logitem As Schema.LogRow = CType(LogList.SelectedRows(i).Tag, Schema.LogRow)
					bc.DeleteLog(logitem.LogID)
				Catch ex As Exception
					MessageBox.Show(ex.Message)
				End Try
			Next
			Me.Refresh()
		Catch ex As Exception

		End Try

	End Sub

	Private Sub cmiSelectAll_Click(ByVal sender As Object, ByVal e As EventArgs)
		Me.SelectAll()
	End Sub
	Public Overrides Sub SelectAll()
		LogList.SelectAll()
	End Sub

	Private Sub cmiPrint_Click(ByVal sender As Object, ByVal e As EventArgs)
		Try
			' Printing needs at least one selected row.
			If LogList.SelectedRows.Count <= 0 Then
				Return
			End If
			Me.Print()
		Catch ex As Exception
		End Try
	End Sub

	Private Sub LogList_DoubleClick(ByVal sender As Object, ByVal e As EventArgs)
		Me.Open()
	End Sub

	Public Overrides Sub CreateNew()
		Try
			Dim c As New Common.Business.Log
			' A new entry gets the IDs of the bound document and user, so it matches the filter of
			' this pane.
			If Me.Document IsNot Nothing Then
				c.DocumentID = Document.DocumentID
			End If
			If Me.User IsNot Nothing Then
				c.UserID = User.UserID
			End If
			Dim item As New LogForm(c)
			item.ShowDialog()
			item.Dispose()
			Me.Refresh()
		Catch ex As Exception
		End Try
	End Sub

	Public Overrides Sub Open()
		Try
			If LogList.SelectedRows.Count <= 0 Then
				Return
			End If
			' Keep the position before Refresh rebinds the grid. After it, the entry is found again
			' by its log ID, since a change may move it.
			lastitemsel = LogList.SelectedRows(0).Index

			Dim row As Schema.LogRow = CType(LogList.SelectedRows(0).Tag, Schema.LogRow)

			' The dialog edits a Log built from the selected row.
			Dim item As New LogForm(New Common.Business.Log(row))
			item.ShowDialog()
			item.Dispose()

			Me.Refresh()
			For Each objRow As DataGridViewRow In LogList.Rows
				If CType(objRow.Tag, Schema.LogRow).LogID = row.LogID Then lastitemsel = objRow.Index
			Next

			With Me.LogList

				' If the edited entry is no longer listed, lastitemsel keeps its earlier position
				' and that row is selected.
				.Rows(0).Selected = False
				.Rows(lastitemsel).Selected = True
				.CurrentCell = .Rows(lastitemsel).Cells(0)
			End With
		Catch ex As Exception
		End Try
	End Sub
	Public Overrides Sub Print()
		Try
			Me.LogList.Print()
		Catch ex As Exception
			MessageBox.Show(ex.Message)
		End Try
	End Sub

	''' <summary>
	''' The signature that BeginInvoke uses to queue RefreshList.
	''' </summary>
	Public Delegate Sub RefreshCallback()

#End Region
End Class
