' Hosts a multi-panel editor for a single applicant record. On load, it binds every editor control
' on every panel to the current Applicant and then shows the General panel. Validation copies the
' editor values back into the Applicant. Lookup IDs that are missing fall back to the first record
' of each lookup table. Links convert the applicant into a new Employee or generate an offer
' document, while the nav items switch the visible panel.
Imports Framework.Gui
Imports Common.Business
Imports Database

Partial Friend NotInheritable Class ApplicantDetailView

	Inherits Framework.Gui.ApplicantBaseView

	Public Sub New()

		InitializeComponent()
		' The other handlers are attached only inside the Load handler, so none of them are active
		' until the view first loads.
		AddHandler Me.Load, AddressOf ApplicantView_Load

	End Sub

	Private Sub ApplicantView_Load(ByVal sender As Object, ByVal e As EventArgs)

		' This runs before AttachEvents, so any ApplicantChanged raised during this call does not
		' reach ApplicantView_ApplicantChanged.
		ApplicantView_Update()
		AttachEvents()

	End Sub

	Private Sub ApplicantView_Resize(ByVal sender As Object, ByVal e As EventArgs)

		' The panel manager is kept 170 pixels narrower than the view, so a view 800 pixels wide
		' gives a manager 630 pixels wide.
		MainPanelManager.Width = Me.Width - 170

	End Sub

	Private Sub ApplicantView_Update()

	End Sub

#Region " Members "

	Public Overrides Sub InitializeView()

		' The handler reads neither argument, so passing Nothing for both rebinds the current
		' Applicant exactly as a real ApplicantChanged event would.
		ApplicantView_ApplicantChanged(Nothing, Nothing)

	End Sub

	Private Sub AttachEvents()
		' Attaching again on a second Load would register these handlers twice, and each event
		' would then run its handler twice.
		AddHandler ApplicantChanged, AddressOf ApplicantView_ApplicantChanged
		AddHandler ApplicantValidating, AddressOf ApplicantView_ApplicantValidating

		AddHandler GeneralNavItem.Click, AddressOf GeneralNavItem_Click
		AddHandler ApplicationNavItem.Click, AddressOf ApplicationNavItem_Click

		AddHandler DetailNavItem.Click, AddressOf DetailNavItem_Click
		AddHandler CommentNavItem.Click, AddressOf CommentNavItem_Click
		AddHandler ContactNavItem.Click, AddressOf ContactNavItem_Click

		AddHandler Me.Resize, AddressOf ApplicantView_Resize

	End Sub

	''' <summary>
	''' Rebinds the whole form to Me.Applicant. Outside design mode, it walks the panels in order
	''' and binds each IEditorControl directly on a panel. It then sets the header caption and
	''' returns to the General panel.
	''' </summary>
	Private Sub ApplicantView_ApplicantChanged(ByVal sender As Object, ByVal e As Common.ApplicantEventArgs)

		Try

            If Not Me.DesignMode Then

                For index As Integer = 0 To MainPanelManager.Panels.Count - 1

                    Dim pnl As Common.ManagedPanel = _
                      DirectCast(MainPanelManager.Panels(index), Common.ManagedPanel)

                    ' Each panel becomes the selected one before its controls are bound.
                    MainPanelManager.SelectedPanel = pnl

                    For Each ctl As Control In pnl.Controls

                        ' Only direct children of the panel are checked, so an editor nested
                        ' inside another container on the panel is not bound here.
                        If TypeOf (ctl) Is IEditorControl Then

                            Try
                                DirectCast(ctl, IEditorControl).Databind(Me.Applicant)
                            Catch ex As Exception
                                MessageBox.Show(ex.Message)

                            End Try

                        End If

                    Next

                Next

                ' The header's Tag is used as the format string, so a Tag of "Applicant: {0}" with
                ' the name "Ann Lee" gives "Applicant: Ann Lee".
                Me.HeaderCaption.SetCaption(String.Format(Me.HeaderCaption.Tag, _
                  Me.Applicant.Name))

                MainPanelManager.SelectedPanel = GeneralPanel

            End If

		Catch ex As Exception

		End Try

	End Sub

	''' <summary>
	''' Copies every editor value into Me.Applicant. Any exception cancels the validation, but
	''' fields already assigned before the failure keep their new values.
	''' </summary>
	Private Sub ApplicantView_ApplicantValidating(ByVal sender As Object, _
	  ByVal e As System.ComponentModel.CancelEventArgs)

		Try

			' SelectedValue is converted to Integer, so a value that cannot be converted throws
			' here and the validation is cancelled.
			Dim CodeID As Integer = CodeIdEditor.SelectedValue
			Dim DistrictID As Integer = DistrictIdEditor.SelectedValue()
			Dim GenderTypeID As Integer = GenderTypeIdEditor.SelectedValue()
			Dim ReferenceID As Integer = ReferenceIdEditor.SelectedValue()
			Dim VeteranTypeID As Integer = VeteranTypeIdEditor.SelectedValue()

			Dim Name As String = FirstNameEditor.Text

			' The middle name is added only when it is non-empty, so "Ann", "", "Lee" gives "Ann
			' Lee" and "Ann", "B", "Lee" gives "Ann B Lee".
			If MiddleNameEditor.Text.Length > 0 AndAlso _
			  MiddleNameEditor.Text <> "" Then
				Name &= Chr(32) & MiddleNameEditor.Text
			End If

			Name &= Chr(32) & LastNameEditor.Text

			' An ID of zero or less means nothing was picked. It is replaced with the first
			' record's ID from that lookup, or with 0 if the lookup is empty or fails.
			If CodeID <= 0 Then CodeID = GetDefaultCode()
			If DistrictID <= 0 Then DistrictID = GetDefaultDistrict()
			If GenderTypeID <= 0 Then GenderTypeID = GetDefaultGenderType()
			If ReferenceID <= 0 Then ReferenceID = GetDefaultReference()
			If VeteranTypeID <= 0 Then VeteranTypeID = GetDefaultVeteranType()

			Me.Applicant.CodeID = CodeID
			Me.Applicant.DistrictID = DistrictID
			Me.Applicant.GenderTypeID = GenderTypeID
			Me.Applicant.ReferenceID = ReferenceID
			Me.Applicant.VeteranTypeID = VeteranTypeID
			Me.Applicant.Address1 = Address1Editor.Text()
			Me.Applicant.Address2 = Address2Editor.Text()
			Me.Applicant.Address3 = Address3Editor.Text()
			Me.Applicant.ApplicationDate = ApplicationDateEditor.Value()
			Me.Applicant.BirthDate = BirthDateEditor.Value()
			Me.Applicant.CellPhone = CellPhoneEditor.Text()
			Me.Applicant.City = CityEditor.Text()
			Me.Applicant.Comments = CommentsEditor.Text()

			' The DateStamp is set only for an applicant that has no ID yet, so records that
			' already exist keep their original stamp.
			If Me.Applicant.ApplicantID <= 0 Then _
			  Me.Applicant.DateStamp = Now()

			Me.Applicant.Degrees = DegreesEditor.Text()
			Me.Applicant.Email = EmailEditor.Text()
			Me.Applicant.Exemptions = CInt(ExemptionsEditor.Value())
			Me.Applicant.FaxPhone = FaxPhoneEditor.Text()
			Me.Applicant.FirstName = FirstNameEditor.Text()
			Me.Applicant.HomePhone = HomePhoneEditor.Text()
			Me.Applicant.IsMobile = IsMobileEditor.Checked()
			Me.Applicant.Languages = LanguagesEditor.Text()
			Me.Applicant.LastName = LastNameEditor.Text()
			Me.Applicant.MiddleName = MiddleNameEditor.Text()
			Me.Applicant.Name = Name
			Me.Applicant.OfficePhone = OfficePhoneEditor.Text()
			Me.Applicant.TaxNumber = TaxNumberEditor.Text()
			Me.Applicant.Wages = CDbl(WagesEditor.Value())
			Me.Applicant.Zip = ZipEditor.Text()

			System.Windows.Forms.Application.DoEvents()

		Catch ex As Exception
			e.Cancel = True

		End Try

	End Sub

	''' <summary>
	''' This and the four functions below it share one pattern: create the facade, take the ID of
	''' the first item returned, and return 0 when the list is empty or the call throws.
	''' </summary>
	Private Function GetDefaultCode() As Integer

		Dim RetVal As Integer

		Dim Facade As New Database.CodeFacade

		Try

			RetVal = Facade.GetAllCodes()(0).CodeID

		Catch ex As Exception

		End Try

		Return RetVal

	End Function

	Private Function GetDefaultDistrict() As Integer

		Dim RetVal As Integer

		Dim Facade As New Database.DistrictFacade

		Try

			RetVal = Facade.GetAllDistricts()(0).DistrictID

		Catch ex As Exception

		End Try

		Return RetVal

	End Function

	Private Function GetDefaultGenderType() As Integer

		Dim RetVal As Integer

		Dim Facade As New Database.GenderTypeFacade

		Try

			RetVal = Facade.GetAllGenderTypes()(0).GenderTypeID

		Catch ex As Exception

		End Try

		Return RetVal

	End Function

	Private Function GetDefaultReference() As Integer

		Dim RetVal As Integer

		Dim Facade As New Database.ReferenceFacade

		Try

			RetVal = Facade.GetAllReferences()(0).ReferenceID

		Catch ex As Exception

		End Try

		Return RetVal

	End Function

	Private Function GetDefaultVeteranType() As Integer

		Dim RetVal As Integer

		Dim Facade As New Database.VeteranTypeFacade

		Try

			RetVal = Facade.GetAllVeteranTypes()(0).VeteranTypeID

		Catch ex As Exception

		End Try

		Return RetVal

	End Function

	''' <summary>
	''' Each nav handler checks its own item, clears the other four, and shows the matching panel,
	''' so exactly one nav item stays checked.
	''' </summary>
	Private Sub GeneralNavItem_Click(ByVal sender As Object, ByVal e As EventArgs)

		GeneralNavItem.Checked = True

		ApplicationNavItem.Checked = False
		CommentNavItem.Checked = False
		ContactNavItem.Checked = False
		DetailNavItem.Checked = False

		MainPanelManager.SelectedPanel = GeneralPanel

	End Sub

	Private Sub ApplicationNavItem_Click(ByVal sender As Object, ByVal e As EventArgs)

		ApplicationNavItem.Checked = True

		GeneralNavItem.Checked = False
		CommentNavItem.Checked = False
		ContactNavItem.Checked = False
		DetailNavItem.Checked = False

		MainPanelManager.SelectedPanel = ApplicationPanel

	End Sub

	Private Sub DetailNavItem_Click(ByVal sender As Object, ByVal e As EventArgs)

		DetailNavItem.Checked = True

		ApplicationNavItem.Checked = False
		GeneralNavItem.Checked = False
		CommentNavItem.Checked = False
		ContactNavItem.Checked = False

		MainPanelManager.SelectedPanel = DetailPanel

	End Sub

	Private Sub ContactNavItem_Click(ByVal sender As Object, ByVal e As EventArgs)

		ContactNavItem.Checked = True

		ApplicationNavItem.Checked = False
		GeneralNavItem.Checked = False
		CommentNavItem.Checked = False
		DetailNavItem.Checked = False

		MainPanelManager.SelectedPanel = ContactPanel

	End Sub

	Private Sub CommentNavItem_Click(ByVal sender As Object, ByVal e As EventArgs)

		CommentNavItem.Checked = True

		ApplicationNavItem.Checked = False
		GeneralNavItem.Checked = False
		ContactNavItem.Checked = False
		DetailNavItem.Checked = False

		MainPanelManager.SelectedPanel = CommentPanel

	End Sub

	Private Sub ConvertLink_LinkClicked( _
	  ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) _
	  Handles ConvertLink.LinkClicked

		ConvertApplicant()

	End Sub

	Private Sub OfferLink_LinkClicked( _
	  ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) _
	  Handles OfferLink.LinkClicked

		OfferSubstitution()

	End Sub

	''' <summary>
	''' Builds a new Employee from the stored Applicant fields and inserts it. The editors are not
	''' read here, so unvalidated edits are not carried over.
	''' </summary>
	Private Sub ConvertApplicant()

		Try

			Dim Employee As New Employee

			Dim employeeCount As Integer

			Dim employeeFacade As New Database.EmployeeFacade

			' All employees are loaded only to be counted, and the count sets the new number
			' below.
			employeeCount = employeeFacade.GetAllEmployees().Count

			Dim MiddleName As String = String.Empty

			If Applicant.MiddleName <> "" Then
				If Applicant.MiddleName.Length > 0 Then
					MiddleName = Applicant.MiddleName
				End If
			End If

			' Both separators are kept even when the middle name is empty, so "Ann", "", "Lee"
			' gives "Ann  Lee" with two spaces.
			Dim Name As String = Applicant.FirstName & Chr(32) & _
			  MiddleName & Chr(32) & Applicant.LastName

			Employee.Address1 = Applicant.Address1
			Employee.Address2 = Applicant.Address2
			Employee.Address3 = Applicant.Address3
			Employee.BirthDate = Applicant.BirthDate
			Employee.CellPhone = Applicant.CellPhone
			Employee.CodeID = Applicant.CodeID
			Employee.Comments = Applicant.Comments
			Employee.DateStamp = Now()
			Employee.Degrees = Applicant.Degrees
			Employee.Email1 = Applicant.Email
			Employee.Exemptions = Applicant.Exemptions
			Employee.FaxPhone = Applicant.FaxPhone
			Employee.FirstName = Applicant.FirstName
			Employee.Name = Name
			Employee.GenderTypeID = Applicant.GenderTypeID
			Employee.HireDate = Now()
			Employee.HomePhone = Applicant.HomePhone
			Employee.IsRehirable = True
			Employee.VeteranTypeID = Applicant.VeteranTypeID
			Employee.LastName = Applicant.LastName
			Employee.MiddleName = Applicant.MiddleName
			' The number is the current count plus one, so with 12 existing employees the new
			' employee gets "13".
			Employee.Number = CStr(employeeCount + 1)
			Employee.OfficePhone = Applicant.OfficePhone
			Employee.ReferenceID = Applicant.ReferenceID
			' The review date is 60 days after now, and the separation date below is 100 years
			' after now.
			Employee.ReviewDate = DateAdd(DateInterval.Day, 60, Now())
			Employee.SeparationDate = DateAdd(DateInterval.Year, 100, Now())
			Employee.TaxNumber = Applicant.TaxNumber
			Employee.DistrictID = Applicant.DistrictID
			Employee.StatusID = 25
			Employee.ZipCode = Applicant.Zip

			' A failure in building or inserting the employee is shown to the user.
			employeeFacade.InsertEmployee(Employee)

		Catch ex As Exception
			MessageBox.Show(ex.Message)

		End Try

	End Sub

	''' <summary>
	''' Failures while building or generating the offer document produce no message.
	''' </summary>
	Private Sub OfferSubstitution()

		Try

			Dim frm As New ApplicantOfferDocument(Applicant)
			frm.Generate()

		Catch ex As Exception

		End Try

	End Sub

	Public Overrides Sub Export()

		Try

			Dim wp As New ReportDocument

			' Both Export and Print build the report from the applicant's ToString text.
			wp.SetSource(Me.Applicant.ToString())

			wp.Normalize()

		Catch ex As Exception
			MessageBox.Show(ex.Message)

		End Try

	End Sub

	Public Overrides Sub Print()

		Try

			Dim wp As New ReportDocument

			wp.SetSource(Me.Applicant.ToString())

			wp.PrintReport()

		Catch ex As Exception
			MessageBox.Show(ex.Message)

		End Try

	End Sub

	Public Overrides Sub Refresh()

		' The applicant is wrapped in ApplicantEventArgs and then in ChangeEventArgs before being
		' passed to the base NotifyChange.
		NotifyChange(Me, New Framework.Gui.ChangeEventArgs( _
		  New Common.ApplicantEventArgs(Applicant)))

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

			' If the focused control does not implement IEditControl, DirectCast throws and the
			' command silently does nothing; Copy and Paste below behave the same way.
			DirectCast(Me.ActiveControl, Common.IEditControl).Cut()

		Catch ex As Exception

		End Try

	End Sub

	Public Overrides Sub Copy()

		Try

			DirectCast(Me.ActiveControl, Common.IEditControl).Copy()

		Catch ex As Exception

		End Try

	End Sub

	Public Overrides Sub Paste()

		Try

			DirectCast(Me.ActiveControl, Common.IEditControl).Paste()

		Catch ex As Exception

		End Try

	End Sub

	''' <summary>
	''' Each AddNewItemClicked handler opens the matching maintenance form modally, disposes it, and
	''' then rebinds only that editor, so entries added in the dialog appear in its list.
	''' </summary>
	Private Sub DistrictIdEditor_AddNewItemClicked( _
		ByVal sender As Object, ByVal e As System.EventArgs) _
									Handles _
								  DistrictIdEditor.AddNewItemClicked

		Me.Cursor = Cursors.WaitCursor

		Try

			Dim view As New DistrictForm()
			view.ShowDialog()
			view.Dispose()
			DistrictIdEditor.DataBind(Applicant)

		Catch ex As Exception

		End Try

		' The catch absorbs any error, so this reset to the default cursor is always reached.
		Me.Cursor = Cursors.Default

	End Sub

	Private Sub CodeIdEditor_AddNewItemClicked( _
	  ByVal sender As Object, ByVal e As System.EventArgs) _
	  Handles CodeIdEditor.AddNewItemClicked

		Me.Cursor = Cursors.WaitCursor

		Try

			Dim view As New CodeForm()
			view.ShowDialog()
			view.Dispose()
			CodeIdEditor.DataBind(Applicant)

		Catch ex As Exception

		End Try

		Me.Cursor = Cursors.Default

	End Sub

	Private Sub GenderTypeIdEditor_AddNewItemClicked( _
	  ByVal sender As Object, ByVal e As System.EventArgs) _
	  Handles GenderTypeIdEditor.AddNewItemClicked

		Me.Cursor = Cursors.WaitCursor

		Try

			Dim view As New GenderTypeForm()
			view.ShowDialog()
			view.Dispose()
			GenderTypeIdEditor.DataBind(Applicant)

		Catch ex As Exception

		End Try

		Me.Cursor = Cursors.Default

	End Sub

	Private Sub ReferenceIdEditor_AddNewItemClicked( _
	  ByVal sender As Object, ByVal e As System.EventArgs) _
	  Handles ReferenceIdEditor.AddNewItemClicked

		Me.Cursor = Cursors.WaitCursor

		Try

			Dim view As New ReferenceForm()
			view.ShowDialog()
			view.Dispose()
			ReferenceIdEditor.DataBind(Applicant)

		Catch ex As Exception

		End Try

		Me.Cursor = Cursors.Default

	End Sub

	Private Sub VeteranTypeIdEditor_AddNewItemClicked( _
	  ByVal sender As Object, ByVal e As System.EventArgs) _
	  Handles VeteranTypeIdEditor.AddNewItemClicked

		Me.Cursor = Cursors.WaitCursor

		Try

			Dim view As New VeteranTypeForm()
			view.ShowDialog()
			view.Dispose()
			VeteranTypeIdEditor.DataBind(Applicant)

		Catch ex As Exception

		End Try

		Me.Cursor = Cursors.Default

	End Sub

#End Region

End Class
