' An editor for one document record: on load it wires handlers so each document change rebinds
' every editor control on the panels and reloads the log list filtered by the document's ID.
' Before a save, the validating handler copies the editor values back into the document, using the
' first stored document type or employee when none is chosen, and cancels validation if any step
' throws. Nav items switch the visible panel, the file buttons pick or open a referenced file, and
' the print, export and clipboard overrides hand off to a report or the active control.
Imports Database
Imports Framework.Gui
Imports System.IO

Friend NotInheritable Class DocumentEditView
	Inherits DocumentBaseView

	Public Sub New()
		InitializeComponent()
		' Event wiring waits for Load, so document-change handling, nav clicks and resizing only
		' take effect once the form has loaded.
		AddHandler Me.Load, AddressOf OnLoadMe
	End Sub

	Private Sub OnLoadMe(ByVal sender As Object, ByVal e As EventArgs)
		LoadLang()
		InitEvents()
	End Sub

	Private Sub OnResizeMe(ByVal sender As Object, ByVal e As EventArgs)
		' The panel width follows the view width less 170, e.g. a 900-wide view gives a 730-wide
		' panel.
		Me.MainPanels.Width = Me.Width - 170
	End Sub

	Private Sub LoadLang()
	End Sub

	Public Overrides Sub InitializeView()
		' The handler ignores sender and args and reads Document directly, so calling it with
		' Nothing performs the initial bind.
		OnDocumentChangedHandler(Nothing, Nothing)
	End Sub

	Private Sub InitEvents()
		AddHandler DocumentChanged, AddressOf OnDocumentChangedHandler
		AddHandler DocumentValidating, AddressOf OnDocumentValidatingHandler
		AddHandler Me.GeneralNavItem.Click, AddressOf OnGeneralClicked
		AddHandler Me.LogNavItem.Click, AddressOf OnLogClicked
		AddHandler Me.Resize, AddressOf OnResizeMe
	End Sub

	Private Sub OnDocumentChangedHandler(ByVal sender As Object, ByVal e As Common.DocumentEventArgs)
		' In the designer, no databinding or log query runs.
		If Me.DesignMode Then
			Return
		End If
		' Cycle through all editor controls and call their Databind() function

		For panelIndex As Integer = 0 To MainPanels.Panels.Count - 1
			Dim item As Common.ManagedPanel = MainPanels.Panels(panelIndex)
			For controlIndex As Integer = 0 To item.Controls.Count - 1
				Dim ctrl As Control = item.Controls(controlIndex)
				Try
					' Panel children that don't implement IEditorControl, such as the buttons and
					' the log list, are skipped.
					Dim editor As IEditorControl = TryCast(ctrl, IEditorControl)
					If editor IsNot Nothing Then editor.Databind(Document)
				Catch ex As Exception
					' A failure in one editor is shown, and the loop continues with the remaining
					' controls.
					MessageBox.Show(ex.Message)

				End Try
			Next
		Next
		' Update log list
		LogList.Reload("DocumentID = " & Document.DocumentID.ToString())
	End Sub

	Private Sub OnDocumentValidatingHandler(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)

		Try

			' CInt turns a Nothing selection into 0; a non-numeric value throws and cancels
			' validation.
			Dim documentTypeID As Integer = CInt(Me.DocumentTypeEditor.SelectedValue)
			Dim employeeID As Integer = CInt(Me.EmployeeEditor.SelectedValue)

			' A value of zero or less means nothing is chosen. If no types exist, the fallback
			' returns 0 and 0 is stored.
			If (documentTypeID <= 0) Then
				documentTypeID = GetFirstDocumentType()
			End If
			If (employeeID <= 0) Then
				employeeID = GetFirstEmployee()
			End If

			Document.DocumentTypeID = documentTypeID
			Document.EmployeeID = employeeID
			Document.Comments = Me.CommentsEditor.Text
			' Only an unsaved record (ID zero or less) gets a stamp; existing records keep theirs.
			If Document.DocumentID <= 0 Then
				' Document is newly being created, set date stamp
				Document.DateStamp = Now
			End If
			Document.ExpirationDate = Me.ExpirationDateEditor.Value
			Document.FileURL = Me.FileUrlEditor.Text
			Document.IsValid = Me.IsValidEditor.Checked
			Document.IsVoid = Me.IsVoidEditor.Checked
			Document.Name = Me.NameEditor.Text
			Document.Number = Me.NumberEditor.Text
		Catch
			' Assignments made before the failure stay on Document.
			e.Cancel = True
		End Try
	End Sub

	Private Function GetFirstDocumentType() As Integer
		Dim facade As New DocumentTypeFacade
		Dim documentType As Integer
		Try
			' An empty list or a failed query throws here, and the default 0 is returned.
			documentType = facade.GetAllDocumentTypes()(0).DocumentTypeID
		Catch
		End Try
		Return documentType
	End Function

	Private Function GetFirstEmployee() As Integer
		Dim facade As New EmployeeFacade
		Dim employee As Integer
		Try
			employee = facade.GetAllEmployees()(0).EmployeeID
		Catch
		End Try
		Return employee
	End Function

	Private Sub OnGeneralClicked(ByVal sender As Object, ByVal e As EventArgs)
		' The two nav items act as a pair: checking one unchecks the other.
		Me.GeneralNavItem.Checked = True
		Me.LogNavItem.Checked = False

		' Select proper panel
		Me.MainPanels.SelectedPanel = Me.GeneralPanel
	End Sub

	Private Sub OnLogClicked(ByVal sender As Object, ByVal e As EventArgs)
		Me.LogNavItem.Checked = True
		Me.GeneralNavItem.Checked = False

		' Select proper panel
		Me.MainPanels.SelectedPanel = Me.pnlLog
	End Sub

	Private Sub OnSelectFile(ByVal sender As Object, ByVal e As EventArgs) Handles FileButton.Click
		Try
			Dim dlg As OpenFileDialog = New OpenFileDialog()
			With dlg
				.Title = "Select a file to reference"
				.Filter = "All Files (*.*)|*.*"
				.CheckFileExists = True
				If (.ShowDialog() = Windows.Forms.DialogResult.OK) Then
					Dim filePath As String = .FileName
					Me.FileUrlEditor.Text = filePath
					' This overwrites any typed name, e.g. C:\docs\report.pdf gives "report".
					Me.NameEditor.Text = System.IO.Path.GetFileNameWithoutExtension(filePath)
				End If
			End With
		Catch ex As Exception
		End Try

	End Sub

	Private Sub OnViewDocument(ByVal sender As Object, ByVal e As EventArgs) Handles ViewButton.Click
		Try
			' Open the document
			If Me.FileUrlEditor.Text.Length > 2 Then
				Dim fileName As String = Me.FileUrlEditor.Text
				' A path that doesn't exist does nothing; an existing one opens with its
				' associated program.
				If File.Exists(fileName) Then Process.Start(fileName)
			End If
		Catch ex As Exception
			MessageBox.Show("ERROR_OPENING_TO_VIEW" & Environment.NewLine & ex.Message, "ERROR_OPENING", MessageBoxButtons.OK, MessageBoxIcon.Error)
		End Try
	End Sub

	Public Overrides Sub Export()
		Try
			Dim report As New ReportDocument()
			' The report is built from Document's string form.
			report.SetSource(Document.ToString())
			report.Normalize()
		Catch ex As Exception
			MessageBox.Show(ex.Message)
		End Try
	End Sub

	Public Overrides Sub Print()
		Try
			Dim report As New ReportDocument()
			report.SetSource(Document.ToString())
			report.PrintReport()
		Catch ex As Exception
			MessageBox.Show(ex.Message)
		End Try
	End Sub

	Public Overrides Sub Refresh()
		' This re-announces the current Document rather than reloading it.
		NotifyChange(Me, New Framework.Gui.ChangeEventArgs(New Common.DocumentEventArgs(Document)))
	End Sub

	Public Overrides Sub Delete()
		Try
			MyBase.Delete()
		Catch ex As Exception
			MessageBox.Show(ex.Message)
		End Try
	End Sub

	Public Overrides Sub Cut()
		Try
			' A null or non-IEditControl active control throws here, and the error is swallowed,
			' so the command does nothing.
			Dim ctrl As Common.IEditControl = CType(Me.ActiveControl, Common.IEditControl)
			ctrl.Cut()
		Catch ex As Exception
		End Try
	End Sub

	Public Overrides Sub Copy()
		Try
			Dim ctrl As Common.IEditControl = CType(Me.ActiveControl, Common.IEditControl)
			ctrl.Copy()
		Catch ex As Exception
		End Try
	End Sub

	Public Overrides Sub Paste()
		Try
			Dim ctrl As Common.IEditControl = CType(Me.ActiveControl, Common.IEditControl)
			ctrl.Paste()
		Catch ex As Exception
		End Try
	End Sub

	Private Sub OnEmployeeAddNew_Clicked(ByVal sender As Object, ByVal e As EventArgs) Handles EmployeeEditor.AddNewItemClicked
		Me.Cursor = Cursors.WaitCursor
		Try
			Dim dlg As New EmployeeForm
			dlg.ShowDialog()
			dlg.Dispose()
			' Rebinding after the dialog closes lets a newly added employee appear in the list.
			Me.EmployeeEditor.DataBind(Document)
		Catch ex As Exception

		End Try
		' The catch swallows errors, so the cursor is always restored.
		Me.Cursor = Cursors.Default
	End Sub

	Private Sub OnDocumentTypeAddNew_Clicked(ByVal sender As Object, ByVal e As EventArgs) Handles DocumentTypeEditor.AddNewItemClicked
		Me.Cursor = Cursors.WaitCursor
		Try
			Dim dlg As New DocumentTypeForm
			dlg.ShowDialog()
			dlg.Dispose()
			Me.DocumentTypeEditor.DataBind(Document)
		Catch ex As Exception
		End Try
		Me.Cursor = Cursors.Default
	End Sub

End Class
