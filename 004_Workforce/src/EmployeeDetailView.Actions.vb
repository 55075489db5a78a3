' Links the employee detail screen's navigation items, toolbar commands and "add new" buttons to
' the work behind them. The eight panel handlers keep exactly one of twelve nav items checked and
' then switch SectionHost to the matching panel. The overridden commands act on the shared
' Employee object: they build reports from it, raise change notifications for it, or forward
' clipboard actions to the focused control. Each add-new handler opens a modal lookup dialog and
' then binds its editor to Employee again, so entries added in the dialog can show up in the
' editor.
Imports Framework.Gui

Partial Friend NotInheritable Class EmployeeDetailView
    Inherits EmployeeBaseView

    ''' <summary>
    ''' Every panel handler here follows one pattern: it sets all twelve nav items so that only its
    ''' own is checked, and only then assigns the panel. For example, after OnGrantPanelSelected
    ''' only GrantNav is checked and GrantPanel is shown.
    ''' </summary>
    Private Sub OnGrantPanelSelected(ByVal sender As Object, ByVal e As System.EventArgs)
        GrantNav.Checked = True
        GeneralNav.Checked = False
        AccrualNav.Checked = False
        AnnualNav.Checked = False
        DocumentNav.Checked = False
        PhotoNav.Checked = False
        ReviewNav.Checked = False
        TargetNav.Checked = False
        commentNav.Checked = False
        detailNav.Checked = False
        contactNav.Checked = False
        positionNav.Checked = False
        SectionHost.SelectedPanel = GrantPanel
    End Sub

    ''' <summary>
    ''' Only PhotoNav is left checked before PhotoPanel is shown.
    ''' </summary>
    Private Sub OnPhotoPanelSelected(ByVal sender As Object, ByVal e As System.EventArgs)
        PhotoNav.Checked = True
        GeneralNav.Checked = False
        AccrualNav.Checked = False
        AnnualNav.Checked = False
        DocumentNav.Checked = False
        GrantNav.Checked = False
        ReviewNav.Checked = False
        TargetNav.Checked = False
        commentNav.Checked = False
        detailNav.Checked = False
        contactNav.Checked = False
        positionNav.Checked = False
        SectionHost.SelectedPanel = PhotoPanel
    End Sub

    ''' <summary>
    ''' Only ReviewNav is left checked before ReviewPanel is shown.
    ''' </summary>
    Private Sub OnReviewPanelSelected(ByVal sender As Object, ByVal e As System.EventArgs)
        ReviewNav.Checked = True
        GeneralNav.Checked = False
        AccrualNav.Checked = False
        AnnualNav.Checked = False
        DocumentNav.Checked = False
        GrantNav.Checked = False
        PhotoNav.Checked = False
        TargetNav.Checked = False
        commentNav.Checked = False
        detailNav.Checked = False
        contactNav.Checked = False
        positionNav.Checked = False
        SectionHost.SelectedPanel = ReviewPanel
    End Sub

    ''' <summary>
    ''' The assignments come in a different order than in the handlers above. The result is the
    ''' same, because all twelve are set before the panel switch.
    ''' </summary>
    Private Sub OnContactPanelSelected(ByVal sender As Object, ByVal e As System.EventArgs)
        TargetNav.Checked = False
        GeneralNav.Checked = False
        AccrualNav.Checked = False
        AnnualNav.Checked = False
        DocumentNav.Checked = False
        GrantNav.Checked = False
        PhotoNav.Checked = False
        ReviewNav.Checked = False
        commentNav.Checked = False
        detailNav.Checked = False
        contactNav.Checked = True
        positionNav.Checked = False
        SectionHost.SelectedPanel = ContactPanel
    End Sub

    ''' <summary>
    ''' Only positionNav is left checked before PositionPanel is shown.
    ''' </summary>
    Private Sub OnPositionPanelSelected(ByVal sender As Object, ByVal e As System.EventArgs)
        TargetNav.Checked = False
        GeneralNav.Checked = False
        AccrualNav.Checked = False
        AnnualNav.Checked = False
        DocumentNav.Checked = False
        GrantNav.Checked = False
        PhotoNav.Checked = False
        ReviewNav.Checked = False
        commentNav.Checked = False
        detailNav.Checked = False
        contactNav.Checked = False
        positionNav.Checked = True
        SectionHost.SelectedPanel = PositionPanel
    End Sub

    ''' <summary>
    ''' Only detailNav is left checked before DetailPanel is shown.
    ''' </summary>
    Private Sub OnDetailPanelSelected(ByVal sender As Object, ByVal e As System.EventArgs)
        TargetNav.Checked = False
        GeneralNav.Checked = False
        AccrualNav.Checked = False
        AnnualNav.Checked = False
        DocumentNav.Checked = False
        GrantNav.Checked = False
        PhotoNav.Checked = False
        ReviewNav.Checked = False
        commentNav.Checked = False
        detailNav.Checked = True
        contactNav.Checked = False
        positionNav.Checked = False
        SectionHost.SelectedPanel = DetailPanel
    End Sub

    ''' <summary>
    ''' Only commentNav is left checked before CommentPanel is shown.
    ''' </summary>
    Private Sub OnCommentPanelSelected(ByVal sender As Object, ByVal e As System.EventArgs)
        TargetNav.Checked = False
        GeneralNav.Checked = False
        AccrualNav.Checked = False
        AnnualNav.Checked = False
        DocumentNav.Checked = False
        GrantNav.Checked = False
        PhotoNav.Checked = False
        ReviewNav.Checked = False
        commentNav.Checked = True
        detailNav.Checked = False
        contactNav.Checked = False
        positionNav.Checked = False
        SectionHost.SelectedPanel = CommentPanel
    End Sub

    ''' <summary>
    ''' Only TargetNav is left checked before TargetPanel is shown.
    ''' </summary>
    Private Sub OnTargetPanelSelected(ByVal sender As Object, ByVal e As System.EventArgs)
        TargetNav.Checked = True
        GeneralNav.Checked = False
        AccrualNav.Checked = False
        AnnualNav.Checked = False
        DocumentNav.Checked = False
        GrantNav.Checked = False
        PhotoNav.Checked = False
        ReviewNav.Checked = False
        commentNav.Checked = False
        detailNav.Checked = False
        contactNav.Checked = False
        positionNav.Checked = False
        SectionHost.SelectedPanel = TargetPanel
    End Sub

    ''' <summary>
    ''' Both link handlers ignore the clicked link's details and just pass on to a private report
    ''' method.
    ''' </summary>
    Private Sub OnAgreementLinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        ShowOfferDocument()
    End Sub

    Private Sub OnSeparationLinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        ShowSummaryReport()
    End Sub

    ''' <summary>
    ''' Builds the offer document from the current Employee. Any exception from the constructor or
    ''' from Generate is discarded, so the user sees no message when it fails.
    ''' </summary>
    Private Sub ShowOfferDocument()
        Try
            Dim dlg As New EmployeeOfferDocument(Employee)
            dlg.Generate()

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Same as ShowOfferDocument but for the summary launcher; failures are dropped silently here
    ''' too.
    ''' </summary>
    Private Sub ShowSummaryReport()
        Try
            Dim dlg As New EmployeeSummaryLauncher(Employee)
            dlg.Generate()

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' The report's source is the string that Employee.ToString() returns, not the object itself.
    ''' Unlike the two link reports, a failure is shown to the user in a message box.
    ''' </summary>
    Public Overrides Sub Export()
        Try
            Dim dlg As New ReportDocument()
            dlg.SetSource(Employee.ToString())

            dlg.Normalize()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Uses the same ToString-based source as Export, but prints instead of normalizing. Errors are
    ''' shown in a message box.
    ''' </summary>
    Public Overrides Sub Print()
        Try
            Dim dlg As New ReportDocument()
            dlg.SetSource(Employee.ToString())
            dlg.PrintReport()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Raises a change notification carrying the current Employee, wrapped in EmployeeEventArgs
    ''' inside ChangeEventArgs. Any exception thrown while notifying is swallowed.
    ''' </summary>
    Public Overrides Sub Refresh()
        Try
            NotifyChange(Me, New ChangeEventArgs(New Common.EmployeeEventArgs(Employee)))
        Catch ex As Exception
        End Try
    End Sub

    Public Overrides Sub Delete()
        Try
            ' Deletion is left to the base view. An exception raised there is shown and does not
            ' reach the caller.
            MyBase.Delete()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Cut, Copy and Paste act only when the focused control implements Common.IEditControl. If it
    ''' does not, CType throws InvalidCastException. If there is no active control, the call on
    ''' Nothing throws. Both exceptions are caught, so the command just does nothing.
    ''' </summary>
    Public Overrides Sub Cut()
        Try
            CType(ActiveControl, Common.IEditControl).Cut()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Same forwarding rule as Cut.
    ''' </summary>
    Public Overrides Sub Copy()
        Try
            CType(ActiveControl, Common.IEditControl).Copy()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Same forwarding rule as Cut.
    ''' </summary>
    Public Overrides Sub Paste()
        Try
            CType(ActiveControl, Common.IEditControl).Paste()
        Catch ex As Exception
        End Try
    End Sub

#Region " Sections' Buttons Clicked Events "

    ''' <summary>
    ''' Every add-new handler follows this pattern: wait cursor, modal dialog, dispose, then bind
    ''' one editor to Employee again. The cursor reset sits after the Try block, so it still runs
    ''' when the dialog or the binding throws.
    ''' </summary>
    Private Sub OnAddNewStatus(ByVal sender As Object, ByVal e As System.EventArgs)
        Cursor = Cursors.WaitCursor

        Try
            Dim dlg As New StatusView
            dlg.ShowDialog()
            dlg.Dispose()

            ' Binding comes after the dialog has closed, so anything saved there can reach the
            ' status editor's list.
            StatusEditor.DataBind(Employee)
        Catch ex As Exception
        End Try

        Cursor = Cursors.Default
    End Sub

    Private Sub OnStatusChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Visibility is worked out again from the status combo's current value on every status
        ' change, so it never depends on the value before the change.
        UpdateDependentControlVisibility()
    End Sub

    ''' <summary>
    ''' SeparationDateEditor is hidden only when the status combo's selected value equals 25 and is
    ''' shown for any other value. For example, 25 hides it and 3 shows it. If StatusEditor is not
    ''' an XPComboLabel or the comparison throws, the exception is swallowed and visibility stays as
    ''' it was.
    ''' </summary>
    Private Sub UpdateDependentControlVisibility()
        Try

            If CType(StatusEditor, Common.XPComboLabel).SelectedValue = 25 Then
                SeparationDateEditor.Visible = False
            Else
                SeparationDateEditor.Visible = True
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Opens CityForm and then binds CityIdEditor again.
    ''' </summary>
    Private Sub OnAddNewCity(ByVal sender As Object, ByVal e As System.EventArgs)
        Cursor = Cursors.WaitCursor

        Try
            Dim dlg As New CityForm
            dlg.ShowDialog()
            dlg.Dispose()

            CityIdEditor.DataBind(Employee)
        Catch ex As Exception
        End Try

        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Opens CodeForm and then binds CodeEditor again.
    ''' </summary>
    Private Sub OnAddNewCode(ByVal sender As Object, ByVal e As System.EventArgs)
        Cursor = Cursors.WaitCursor

        Try
            Dim dlg As New CodeForm
            dlg.ShowDialog()
            dlg.Dispose()

            CodeEditor.DataBind(Employee)
        Catch ex As Exception
        End Try

        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Opens DepartmentForm and then binds DepartmentIdEditor again.
    ''' </summary>
    Private Sub OnAddNewDepartment(ByVal sender As Object, ByVal e As System.EventArgs)
        Cursor = Cursors.WaitCursor

        Try
            Dim dlg As New DepartmentForm
            dlg.ShowDialog()
            dlg.Dispose()

            DepartmentIdEditor.DataBind(Employee)
        Catch ex As Exception
        End Try

        Cursor = Cursors.Default
    End Sub


    ''' <summary>
    ''' Opens DistrictForm and then binds DistrictEditor again.
    ''' </summary>
    Private Sub OnAddNewDistrict(ByVal sender As Object, ByVal e As System.EventArgs)
        Cursor = Cursors.WaitCursor

        Try
            Dim dlg As New DistrictForm
            dlg.ShowDialog()
            dlg.Dispose()

            DistrictEditor.DataBind(Employee)
        Catch ex As Exception
        End Try

        Cursor = Cursors.Default
    End Sub


    ''' <summary>
    ''' Opens GenderTypeForm and then binds GenderTypeEditor again.
    ''' </summary>
    Private Sub OnAddNewGenderType(ByVal sender As Object, ByVal e As System.EventArgs)
        Cursor = Cursors.WaitCursor

        Try
            Dim dlg As New GenderTypeForm
            dlg.ShowDialog()
            dlg.Dispose()

            GenderTypeEditor.DataBind(Employee)
        Catch ex As Exception
        End Try

        Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Opens LaborerForm and then binds LaborerEditor again.
    ''' </summary>
    Private Sub OnAddNewLaborer(ByVal sender As Object, ByVal e As System.EventArgs)
        Cursor = Cursors.WaitCursor

        Try
            Dim dlg As New LaborerForm
            dlg.ShowDialog()
            dlg.Dispose()

            LaborerEditor.DataBind(Employee)
        Catch ex As Exception
        End Try

        Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Opens LocationForm and then binds LocationEditor again.
    ''' </summary>
    Private Sub OnAddNewLocation(ByVal sender As Object, ByVal e As System.EventArgs)
        Cursor = Cursors.WaitCursor

        Try
            Dim dlg As New LocationForm
            dlg.ShowDialog()
            dlg.Dispose()

            LocationEditor.DataBind(Employee)
        Catch ex As Exception
        End Try

        Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Opens MobilityTypeForm and then binds MobilityTypeEditor again.
    ''' </summary>
    Private Sub OnAddNewMobilityType(ByVal sender As Object, ByVal e As System.EventArgs)
        Cursor = Cursors.WaitCursor

        Try
            Dim dlg As New MobilityTypeForm
            dlg.ShowDialog()
            dlg.Dispose()

            MobilityTypeEditor.DataBind(Employee)
        Catch ex As Exception
        End Try

        Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Opens PlanForm and then binds PlanEditor again.
    ''' </summary>
    Private Sub OnAddNewPlan(ByVal sender As Object, ByVal e As System.EventArgs)
        Cursor = Cursors.WaitCursor

        Try
            Dim dlg As New PlanForm
            dlg.ShowDialog()
            dlg.Dispose()

            PlanEditor.DataBind(Employee)
        Catch ex As Exception
        End Try

        Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Opens PositionForm and then binds PositionEditor again.
    ''' </summary>
    Private Sub OnAddNewPosition(ByVal sender As Object, ByVal e As System.EventArgs)
        Cursor = Cursors.WaitCursor

        Try
            Dim dlg As New PositionForm
            dlg.ShowDialog()
            dlg.Dispose()

            PositionEditor.DataBind(Employee)
        Catch ex As Exception
        End Try

        Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Opens ReferenceForm and then binds ReferenceEditor again.
    ''' </summary>
    Private Sub OnAddNewReference(ByVal sender As Object, ByVal e As System.EventArgs)
        Cursor = Cursors.WaitCursor

        Try
            Dim dlg As New ReferenceForm
            dlg.ShowDialog()
            dlg.Dispose()

            ReferenceEditor.DataBind(Employee)
        Catch ex As Exception
        End Try

        Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' The supervisor list comes from an EmployeeForm dialog, and SupervisorEditor is bound again
    ''' afterwards.
    ''' </summary>
    Private Sub OnAddNewSupervisor(ByVal sender As Object, ByVal e As System.EventArgs)
        Cursor = Cursors.WaitCursor

        Try
            Dim dlg As New EmployeeForm
            dlg.ShowDialog()
            dlg.Dispose()

            SupervisorEditor.DataBind(Employee)
        Catch ex As Exception
        End Try

        Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Opens VeteranTypeForm and then binds VeteranTypeEditor again.
    ''' </summary>
    Private Sub OnAddNewVeteranType(ByVal sender As Object, ByVal e As System.EventArgs)
        Cursor = Cursors.WaitCursor

        Try
            Dim dlg As New VeteranTypeForm
            dlg.ShowDialog()
            dlg.Dispose()

            VeteranTypeEditor.DataBind(Employee)
        Catch ex As Exception
        End Try

        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Follows the same wait-cursor, dialog, dispose and bind sequence as the other add-new
    ''' handlers.
    ''' </summary>
    Private Sub OnAddNewW4Status(ByVal sender As Object, ByVal e As System.EventArgs)
        Cursor = Cursors.WaitCursor

        Try
            Dim dlg As New StatusView
            dlg.ShowDialog()
            dlg.Dispose()

            ' This opens the same StatusView as OnAddNewStatus, but binds the W4 status editor
            ' again instead of StatusEditor.
            W4StatusEditor.DataBind(Employee)
        Catch ex As Exception
        End Try

        Cursor = Cursors.Default
    End Sub
#End Region


End Class
