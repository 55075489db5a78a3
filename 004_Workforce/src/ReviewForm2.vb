' Edits one review record in a two-panel form. On load it wires the review, navigation and resize
' events. Each review change rebinds every editor control on every panel to Me.Review and reloads
' the score list for that review's ID. During validation the editor values are copied back into
' Me.Review, falling back to the first employee and the first review type from the database when
' nothing is selected, and any failure cancels validation. Print and Export build a ReportDocument
' from the review's string form, while Cut, Copy and Paste forward to the active control.
Imports Framework.Gui
Imports Common

Partial Friend NotInheritable Class ReviewForm2
	Inherits ReviewBaseView

	Public Sub New()
		InitializeComponent()
		' Handlers are attached only when Load fires, so review, navigation and resize events are
		' not handled before the form has loaded.
		AddHandler Load, AddressOf OnViewLoad
	End Sub

	Private Sub OnViewLoad(ByVal sender As Object, ByVal e As System.EventArgs)
		UpdateProperties()
		LoadView()
	End Sub

	Private Sub OnResize(ByVal sender As Object, ByVal e As System.EventArgs)
		' Keeps the panel area 170 pixels narrower than the form; for example, a form 900 wide
		' gives a panel width of 730.
		Me.PanelManagerControl.Width = Me.Width - 170
	End Sub

	Private Sub UpdateProperties()

	End Sub

	Public Overrides Sub InitializeView()

		' Passing Nothing runs the full rebind without a real event; the handler never reads its
		' arguments.
		OnReviewChanged(Nothing, Nothing)

	End Sub

	Private Sub LoadView()
		AddHandler Me.ReviewChanged, AddressOf OnReviewChanged
		AddHandler Me.ReviewValidating, AddressOf OnReviewValidating
		AddHandler Me.GeneralNavItem.Click, AddressOf NavGeneral
		AddHandler Me.ScoreNavItem.Click, AddressOf NavScore
		AddHandler Me.Resize, AddressOf OnResize
	End Sub

	Private Sub OnReviewChanged(ByVal sender As Object, ByVal e As Common.ReviewEventArgs)

		' Skips binding in the designer, where no review is loaded.
		If Me.DesignMode = True Then Exit Sub

		For i As Integer = 0 To Me.PanelManagerControl.Panels.Count - 1

			Dim TabPage As ManagedPanel = Me.PanelManagerControl.Panels(i)

			Dim ctl As Control


			For j As Integer = 0 To TabPage.Controls.Count - 1


				ctl = TabPage.Controls(j)

				' A binding error is shown for that control alone, and the loop goes on to the
				' next control.
				Try

					' Controls that don't implement IEditorControl are skipped.
					Dim editControl As IEditorControl = TryCast(ctl, IEditorControl)

					If editControl IsNot Nothing Then editControl.Databind(Me.Review)

				Catch ex As Exception
					MessageBox.Show(ex.Message)

				End Try

			Next

		Next

		' Filters the score list to the current review; a review with ID 42 gives the filter
		' "ReviewID=42".
		Me.ScoreListPane.Reload("ReviewID=" & Me.Review.ReviewID.ToString)


	End Sub

	Private Sub OnReviewValidating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)

		Try

			Dim eID As Integer = Me.EmployeeIdEditor.SelectedValue
			Dim rID As Integer = Me.ReviewTypeEditor.SelectedValue

			' A selected value of zero or less counts as no selection and falls back to the first
			' record from the database.
			If eID <= 0 Then eID = GetDefaultEmployeeID()
			If rID <= 0 Then rID = GetDefaultReviewTypeID()

			Me.Review.EmployeeID = eID
			Me.Review.ReviewTypeID = rID


			Me.Review.Comments = Me.CommentsEditor.Text

			' Only new reviews, with an ID of zero or less, get a creation stamp; saved ones keep
			' theirs.
			If Me.Review.ReviewID <= 0 Then Me.Review.DateStamp = Now

			Me.Review.IsCompleted = Me.IsCompletedEditor.Checked
			Me.Review.Name = Me.NameEditor.Text
			Me.Review.ReviewDate = Me.ReviewDateEditor.Value
			Me.Review.Score = Convert.ToInt32(Me.ScoreEditor.Value)


		Catch ex As Exception
			' Any conversion or lookup failure above rejects validation, and fields assigned
			' before the failure stay assigned on the review.
			e.Cancel = True

		End Try


	End Sub

	Private Function GetDefaultEmployeeID() As Integer

		Dim eID As Integer

		Dim EF As New Database.EmployeeFacade


		Try
			' An empty employee list makes the indexing throw; the error is ignored and 0 is
			' returned.
			eID = EF.GetAllEmployees()(0).EmployeeID
		Catch ex As Exception

		End Try


		Return eID

	End Function

	Private Function GetDefaultReviewTypeID() As Integer

		Dim rID As Integer

		Dim facade As New Database.ReviewTypeFacade

		Try
			' As with employees, an empty list leaves the result at 0.
			rID = facade.GetAllReviewTypes()(0).ReviewTypeID
		Catch ex As Exception

		End Try


		Return rID

	End Function


	Private Sub NavGeneral(ByVal sender As Object, ByVal e As EventArgs)
		Me.GeneralNavItem.Checked = True
		Me.ScoreNavItem.Checked = False
		Me.PanelManagerControl.SelectedPanel = Me.GeneralPanel
	End Sub

	Private Sub NavScore(ByVal sender As Object, ByVal e As EventArgs)
		Me.ScoreNavItem.Checked = True
		Me.GeneralNavItem.Checked = False
		Me.PanelManagerControl.SelectedPanel = Me.ScorePanel
	End Sub

	Public Overrides Sub Export()

		Try

			Dim r As New ReportDocument

			r.SetSource(Review.ToString)
			r.Normalize()

		Catch ex As Exception
			MessageBox.Show(ex.Message)

		End Try

	End Sub

	Public Overrides Sub Print()

		Try

			Dim r As New ReportDocument

			r.SetSource(Review.ToString)
			r.PrintReport()

		Catch ex As Exception
			MessageBox.Show(ex.Message)

		End Try

	End Sub

	Public Overrides Sub Refresh()

		NotifyChange(Me, New ChangeEventArgs(New Common.ReviewEventArgs(Me.Review)))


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

			Dim act As IEditControl
			' If the active control does not implement IEditControl, the cast throws and the
			' command does nothing.
			act = CType(Me.ActiveControl, IEditControl)

			act.Cut()

		Catch ex As Exception

		End Try
	End Sub

	Public Overrides Sub Copy()
		Try
			Dim act As IEditControl
			act = CType(Me.ActiveControl, IEditControl)

			act.Copy()

		Catch ex As Exception

		End Try
	End Sub

	Public Overrides Sub Paste()
		Try

			Dim act As IEditControl
			act = CType(Me.ActiveControl, IEditControl)

			act.Paste()

		Catch ex As Exception

		End Try
	End Sub

	Private Sub OnReviewTypeIDAddNewItemClicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles ReviewTypeEditor.AddNewItemClicked


		Me.Cursor = Cursors.WaitCursor

		Try

			Dim v As ReviewTypeEditForm = New ReviewTypeEditForm
			v.ShowDialog()
			v.Dispose()
			' Rebinding after the dialog closes lets the picker show review types added in it.
			Me.ReviewTypeEditor.DataBind(Me.Review)
		Catch ex As Exception

		End Try

		' The cursor is reset after the Try block, so it is restored even when the dialog fails.
		Me.Cursor = Cursors.Default
	End Sub

	Private Sub OnEmployeeIDAddNewItemClicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles EmployeeIdEditor.AddNewItemClicked


		Me.Cursor = Cursors.WaitCursor

		Try

			Dim v As EmployeeForm = New EmployeeForm
			v.ShowDialog()
			v.Dispose()
			Me.EmployeeIdEditor.DataBind(Me.Review)
		Catch ex As Exception

		End Try

		Me.Cursor = Cursors.Default
	End Sub


End Class
