Partial Friend NotInheritable Class MainForm
    Inherits DevComponents.DotNetBar.Office2007Form
    Implements Manco.Licensing.ILicenseKeyProvider

#Region "Command Handlers"

    ''' <summary>
    ''' Opens the help file found by PathUtilities.GetDataDirectoryPath() at its table of contents.
    ''' Any exception, such as a missing file, is caught and dropped, so the click then does
    ''' nothing.
    ''' </summary>
    Private Sub ShowHelpContents(ByVal sender As Object, ByVal e As EventArgs) Handles SelectAllItem.Click
        Try
            Help.ShowHelp(Me, PathUtilities.GetDataDirectoryPath(), HelpNavigator.TableOfContents)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Uses the same help path as ShowHelpContents but opens it at the index instead of the
    ''' contents.
    ''' </summary>
    Private Sub ShowHelpIndex(ByVal sender As Object, ByVal e As EventArgs) Handles ZoomItem.Click
        Try
            Help.ShowHelp(Me, PathUtilities.GetDataDirectoryPath(), HelpNavigator.Index)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Each dialog handler in this region follows the same pattern: create the form, show it
    ''' modally, then dispose it. A form shown with ShowDialog is only hidden when it closes, not
    ''' disposed, so the explicit Dispose frees it.
    ''' </summary>
    Private Sub OpenAboutDialog(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItem52.Click
        Try
            Dim form As New AboutForm()
            form.ShowDialog()
            form.Dispose()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub OpenAccounts(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItem28.Click
        Try

            ' Switches the content area by raising a change on SideHost that names a table. The
            ' other table handlers below differ only in the TableName they pass.
            SideHost.OnChangeRaised(Me, New Framework.Gui.ChangeEventArgs(TableName.Accounts))

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Acts only when the first control in SideHost is an EmployeeListPane. With no control, or
    ''' with another pane type, the click does nothing.
    ''' </summary>
    Private Sub CheckActivePane(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItem19.Click
        Try
            If SideHost.Controls.Count > 0 Then
                If TypeOf SideHost.Controls(0) Is EmployeeListPane Then
                    DirectCast(SideHost.Controls(0), EmployeeListPane).Check()
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub OpenDepartments(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItem29.Click
        Try
            SideHost.OnChangeRaised(Me, New Framework.Gui.ChangeEventArgs(TableName.Departments))
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Opens DocumentForm modally and disposes it after it closes.
    ''' </summary>
    Private Sub OpenDocumentDialog(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItem9.Click
        Try
            Dim form As DocumentForm = New DocumentForm()
            form.ShowDialog()
            form.Dispose()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub OpenGraphs(ByVal sender As Object, ByVal e As EventArgs)
        Try
            ' Checks the matching ContentHost button before raising the change. The button state
            ' is set first, then SideHost is told which table to show.
            ContentHost.btnGraphs.Checked = True
            SideHost.OnChangeRaised(Me, New Framework.Gui.ChangeEventArgs(TableName.Graphs))
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Two menu items share this handler, and both open the Employees table.
    ''' </summary>
    Private Sub OpenEmployees(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItem35.Click, SaveAsItem.Click
        Try
            SideHost.OnChangeRaised(Me, New Framework.Gui.ChangeEventArgs(TableName.Employees))
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Closes the main form. Any exception raised while closing is caught here.
    ''' </summary>
    Private Sub CloseForm(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItem15.Click
        Try
            Me.Close()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Unlike CheckActivePane, this accepts any BaseListPane. Whatever list is showing is exported
    ''' through its own Export method.
    ''' </summary>
    Private Sub ExportActivePane(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItem24.Click
        Try
            If SideHost.Controls.Count > 0 Then
                If TypeOf SideHost.Controls(0) Is Framework.Gui.BaseListPane Then
                    DirectCast(SideHost.Controls(0), Framework.Gui.BaseListPane).Export()
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' This has no Try block, so an exception from the type test, the cast or UnCheck reaches the
    ''' caller. The handlers around it catch and drop exceptions instead.
    ''' </summary>
    Private Sub UncheckActivePane(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItem20.Click
        If SideHost.Controls.Count > 0 Then
            If TypeOf SideHost.Controls(0) Is EmployeeListPane Then
                DirectCast(SideHost.Controls(0), Framework.Gui.BaseListPane).UnCheck()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Two menu items share this handler. It has no Try, so errors from OnChangeRaised are not
    ''' caught here.
    ''' </summary>
    Private Sub OpenApplicants(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItem34.Click, CloseItem.Click
        SideHost.OnChangeRaised(Me, New Framework.Gui.ChangeEventArgs(TableName.Applicants))
    End Sub

    Private Sub OpenLocations(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItem30.Click
        Try
            SideHost.OnChangeRaised(Me, New Framework.Gui.ChangeEventArgs(TableName.Locations))
        Catch ex As Exception
        End Try
    End Sub

    Private Sub OpenUsers(ByVal sender As Object, ByVal e As EventArgs) Handles RedoItem.Click
        Try
            SideHost.OnChangeRaised(Me, New Framework.Gui.ChangeEventArgs(TableName.Users))
        Catch ex As Exception
        End Try
    End Sub

    Private Sub OpenPermissions(ByVal sender As Object, ByVal e As EventArgs) Handles CopyItem.Click
        Try
            SideHost.OnChangeRaised(Me, New Framework.Gui.ChangeEventArgs(TableName.Permissions))
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Opens the current item of whatever BaseListPane is first in SideHost. Nothing happens when
    ''' the side area is empty or holds another kind of control.
    ''' </summary>
    Private Sub OpenActivePane(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItem11.Click
        Try
            If SideHost.Controls.Count > 0 Then
                If TypeOf SideHost.Controls(0) Is Framework.Gui.BaseListPane Then
                    DirectCast(SideHost.Controls(0), Framework.Gui.BaseListPane).Open()
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Shows CompanyForm modally and disposes it once it closes.
    ''' </summary>
    Private Sub OpenCompanyDialog(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItem27.Click
        Try
            Dim form As New CompanyForm()
            form.ShowDialog()
            form.Dispose()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub OpenPositions(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItem31.Click
        Try
            SideHost.OnChangeRaised(Me, New Framework.Gui.ChangeEventArgs(TableName.Positions))
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Prints the active list pane. With no Try block, an exception thrown by Print propagates out
    ''' of the click handler.
    ''' </summary>
    Private Sub PrintActivePane2(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItem14.Click

        If SideHost.Controls.Count > 0 Then
            If TypeOf SideHost.Controls(0) Is Framework.Gui.BaseListPane Then
                DirectCast(SideHost.Controls(0), Framework.Gui.BaseListPane).Print()
            End If
        End If

    End Sub

    Private Sub OpenReferences(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItem32.Click
        Try
            SideHost.OnChangeRaised(Me, New Framework.Gui.ChangeEventArgs(TableName.References))
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Shows ReviewForm modally and disposes it afterwards.
    ''' </summary>
    Private Sub OpenReviewDialog(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItem7.Click
        Try
            Dim form As New ReviewForm()
            form.ShowDialog()
            form.Dispose()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Selects all rows in the active BaseListPane. CType is used here where the sibling handlers
    ''' use DirectCast; after the TypeOf test both give the same result.
    ''' </summary>
    Private Sub SelectAllInActivePane(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItem18.Click
        Try
            If SideHost.Controls.Count > 0 Then
                If TypeOf SideHost.Controls(0) Is Framework.Gui.BaseListPane Then
                    CType(SideHost.Controls(0), Framework.Gui.BaseListPane).SelectAll()
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Shows TargetForm modally and disposes it afterwards.
    ''' </summary>
    Private Sub OpenTargetDialog(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItem8.Click
        Try
            Dim form As New TargetForm()
            form.ShowDialog()
            form.Dispose()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub OpenAccruals(ByVal sender As Object, ByVal e As EventArgs)
        Try
            SideHost.OnChangeRaised(Me, New Framework.Gui.ChangeEventArgs(TableName.Accruals))
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' The report handlers set the wait cursor before the Try and reset it after the Try. Because
    ''' the Catch swallows every exception, the reset still runs when a report fails.
    ''' </summary>
    Private Sub GenerateAccrualReport(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItem38.Click
        Me.Cursor = Cursors.WaitCursor
        Try
            Dim report As New Framework.Reports.AccrualReport()
            report.Generate()
        Catch ex As Exception
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' The sort clause is built in three steps from string-table pieces. It ends up as a prefix
    ''' from key -2086209913, then last name, a separator from key -2086210192, first name, the same
    ''' separator, and middle name.
    ''' </summary>
    Private Sub GenerateApplicantReport(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItem50.Click
        Me.Cursor = Cursors.WaitCursor
        Try
            Dim report As New Framework.Reports.ApplicantReport()
            ' The prefix and separator come from StringTable rather than literals. Only the column
            ' names come from Database.Columns.Applicant.
            report.OrderBy = StringTable.GetString(-2086209913) & Database.Columns.Applicant.LastNameColumn & StringTable.GetString(-2086210192)
            report.OrderBy &= Database.Columns.Applicant.FirstNameColumn & StringTable.GetString(-2086210192)
            report.OrderBy &= Database.Columns.Applicant.MiddleNameColumn
            ' Generate runs only after OrderBy is fully built. Calling it earlier would use a
            ' partial sort.
            report.Generate()
        Catch ex As Exception
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Builds TargetReport with no filter or sort set, using the report's own defaults.
    ''' </summary>
    Private Sub GenerateTargetReport(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItem39.Click
        Me.Cursor = Cursors.WaitCursor
        Try
            Dim report As New Framework.Reports.TargetReport()
            report.Generate()
        Catch ex As Exception
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Uses EmployeeReport2, a different class from the Framework.Reports.EmployeeReport used by
    ''' the two other employee report handlers.
    ''' </summary>
    Private Sub GenerateReport(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItem40.Click
        Me.Cursor = Cursors.WaitCursor
        Try
            Dim report As New EmployeeReport2()
            report.Generate()
        Catch ex As Exception
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Builds DepartmentReport with its default filter and sort.
    ''' </summary>
    Private Sub GenerateDepartmentReport(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItem41.Click
        Me.Cursor = Cursors.WaitCursor
        Try
            Dim report As New Framework.Reports.DepartmentReport()
            report.Generate()
        Catch ex As Exception
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Builds DocumentReport with its default filter and sort.
    ''' </summary>
    Private Sub GenerateDocumentReport(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItem42.Click
        Me.Cursor = Cursors.WaitCursor
        Try
            Dim report As New Framework.Reports.DocumentReport()
            report.Generate()
        Catch ex As Exception
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Builds the same three-part sort as the applicant report, but from the Employee columns. The
    ''' result is prefix, LastName, separator, FirstName, separator, MiddleName.
    ''' </summary>
    Private Sub GenerateEmployeeReport(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItem37.Click
        Me.Cursor = Cursors.WaitCursor
        Try
            Dim report As New Framework.Reports.EmployeeReport()
            report.OrderBy = StringTable.GetString(-2086209913) & Database.Columns.Employee.LastNameColumn & StringTable.GetString(-2086210192)
            report.OrderBy &= Database.Columns.Employee.FirstNameColumn & StringTable.GetString(-2086210192)
            report.OrderBy &= Database.Columns.Employee.MiddleNameColumn
            report.Generate()
        Catch ex As Exception
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' The variables are declared before the Try so that every step from the lookup to Generate
    ''' shares one Catch.
    ''' </summary>
    Private Sub GenerateAnnualReport(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItem43.Click
        Me.Cursor = Cursors.WaitCursor
        Dim annualReport As Framework.Reports.AnnualReport
        Dim facade As Database.AccountFacade
        Dim criteria As String
        Dim accountid As Integer
        Try
            facade = New Database.AccountFacade
            ' The criteria are the Account name column followed by a fixed string-table fragment.
            ' They are passed to GetAccountListWhere to find the account the report is filtered
            ' on.
            criteria = Database.Columns.Account.NameColumn & StringTable.GetString(-2086211832)
            ' Takes the AccountID of the first matching account. If no account matches, indexing
            ' (0) on the empty result throws, and control jumps to the message in the Catch
            ' without creating a report.
            accountid = facade.GetAccountListWhere(criteria)(0).AccountID
            annualReport = New Framework.Reports.AnnualReport
            ' The filter is the Annual AccountID column, a string-table fragment, then the id as
            ' text. For example, an account id of 7 gives the column name, that fragment and then
            ' "7".
            annualReport.FilterBy = Database.Columns.Annual.AccountIDColumn & StringTable.GetString(-2086211602) & accountid.ToString
            annualReport.Generate()
        Catch ex As Exception
            ' This is the only Catch in the file that tells the user something. Any failure in the
            ' lookup or in Generate shows this message.
            MessageBox.Show(StringTable.GetString(-2086211626), StringTable.GetString(-2086211703), MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Builds LocationReport with its default filter and sort.
    ''' </summary>
    Private Sub GenerateLocationReport(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItem44.Click
        Me.Cursor = Cursors.WaitCursor
        Try
            Dim report As New Framework.Reports.LocationReport()
            report.Generate()
        Catch ex As Exception
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Builds ScoreReport with its default filter and sort.
    ''' </summary>
    Private Sub GenerateScoreReport(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItem45.Click
        Me.Cursor = Cursors.WaitCursor
        Try
            Dim report As New Framework.Reports.ScoreReport()
            report.Generate()
        Catch ex As Exception
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Builds PlanReport with its default filter and sort.
    ''' </summary>
    Private Sub GeneratePlanReport(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItem48.Click
        Me.Cursor = Cursors.WaitCursor
        Try
            Dim report As New Framework.Reports.PlanReport()
            report.Generate()
        Catch ex As Exception
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Builds ReviewReport with its default filter and sort.
    ''' </summary>
    Private Sub GenerateReviewReport(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItem46.Click
        Me.Cursor = Cursors.WaitCursor
        Try
            Dim report As New Framework.Reports.ReviewReport()
            report.Generate()
        Catch ex As Exception
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Builds GrantReport with its default filter and sort.
    ''' </summary>
    Private Sub GenerateGrantReport(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItem47.Click
        Me.Cursor = Cursors.WaitCursor
        Try
            Dim report As New Framework.Reports.GrantReport()
            report.Generate()
        Catch ex As Exception
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub GenerateEmployeeReportByStatus(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItem49.Click
        Me.Cursor = Cursors.WaitCursor
        Try
            Dim facade As Database.StatusFacade = New Database.StatusFacade
            ' Looks up a status by name using a fixed string-table fragment. The first match
            ' supplies the StatusID used as the employee filter.
            Dim criteria As String = Database.Columns.Status.NameColumn & StringTable.GetString(-2086211995)
            ' An empty status list makes (0) throw. The exception is swallowed, so no report
            ' appears and no message is shown.
            Dim statusId As Integer = facade.GetStatusListWhere(criteria)(0).StatusID
            Dim report As New Framework.Reports.EmployeeReport()
            ' The filter has the same shape as the annual report's: the StatusID column, the same
            ' string-table fragment, then the id as text.
            report.FilterBy = Database.Columns.Employee.StatusIDColumn & StringTable.GetString(-2086211602) & statusId.ToString
            ' Unlike GenerateEmployeeReport, this sort uses a literal "ORDER BY " and only the
            ' last-name column, so employees with the same last name keep no defined order.
            report.OrderBy = "ORDER BY " & Database.Columns.Employee.LastNameColumn
            report.Generate()
        Catch ex As Exception
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Shows GrantForm modally and disposes it afterwards.
    ''' </summary>
    Private Sub OpenGrantDialog(ByVal sender As Object, ByVal e As EventArgs) Handles NewItem.Click
        Try
            Dim form As GrantForm = New GrantForm
            form.ShowDialog()
            form.Dispose()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Shows PhotoForm modally and disposes it afterwards.
    ''' </summary>
    Private Sub OpenPhotoDialog(ByVal sender As Object, ByVal e As EventArgs) Handles OpenItem.Click
        Try
            Dim form As PhotoForm = New PhotoForm
            form.ShowDialog()
            form.Dispose()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Two menu items share this handler, and both return the content area to Home. It has no Try
    ''' block.
    ''' </summary>
    Private Sub OpenHome(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItem22.Click, MenuItem55.Click
        SideHost.OnChangeRaised(Me, New Framework.Gui.ChangeEventArgs(TableName.Home))
    End Sub

    ''' <summary>
    ''' Shows PlanForm modally and disposes it afterwards.
    ''' </summary>
    Private Sub OpenPlanDialog(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItem10.Click
        Try
            Dim forms As New PlanForm()
            forms.ShowDialog()
            forms.Dispose()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub OpenGrants(ByVal sender As Object, ByVal e As EventArgs)
        SideHost.OnChangeRaised(Me, New Framework.Gui.ChangeEventArgs(TableName.Grants))
    End Sub

    Private Sub OpenPhotos(ByVal sender As Object, ByVal e As EventArgs)
        SideHost.OnChangeRaised(Me, New Framework.Gui.ChangeEventArgs(TableName.Photos))
    End Sub

    Private Sub OpenReviews(ByVal sender As Object, ByVal e As EventArgs)
        SideHost.OnChangeRaised(Me, New Framework.Gui.ChangeEventArgs(TableName.Reviews))
    End Sub

    Private Sub OpenReports(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItem23.Click
        Try
            ' Marks the Reports button in ContentHost before SideHost switches to the Reports
            ' table.
            ContentHost.btnReports.Checked = True
            SideHost.OnChangeRaised(Me, New Framework.Gui.ChangeEventArgs(TableName.Reports))
        Catch ex As Exception
        End Try
    End Sub

    Private Sub OpenDiagram(ByVal sender As Object, ByVal e As EventArgs) Handles ReplaceItem.Click
        Try
            ' Checks btnGroup, then raises the Diagram change on SideHost.
            ContentHost.btnGroup.Checked = True
            SideHost.OnChangeRaised(Me, New Framework.Gui.ChangeEventArgs(TableName.Diagram))
        Catch ex As Exception
        End Try
    End Sub

    Private Sub OpenLists(ByVal sender As Object, ByVal e As EventArgs) Handles UndoItem.Click
        Try
            ' Checks btnLists, then raises the Lists change on SideHost.
            ContentHost.btnLists.Checked = True
            SideHost.OnChangeRaised(Me, New Framework.Gui.ChangeEventArgs(TableName.Lists))
        Catch ex As Exception
        End Try
    End Sub

    Private Sub OpenSetupDialog(ByVal sender As Object, ByVal e As EventArgs)
        Me.Cursor = Cursors.WaitCursor
        Try
            Dim forms As New System.Windows.Forms.Form
            ' Passing True to Activator.CreateInstance lets it use a non-public parameterless
            ' constructor of CompanyForm.
            forms = CType(Activator.CreateInstance(GetType(CompanyForm), True), System.Windows.Forms.Form)
            forms.ShowDialog()
            forms.Dispose()
        Catch ex As Exception
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub NoOpHandler(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    ''' <summary>
    ''' Shows AnnualRateDialog modally and disposes it afterwards.
    ''' </summary>
    Private Sub OpenAnnualRateDialog(ByVal sender As Object, ByVal e As EventArgs) Handles CutItem.Click
        Try
            Dim form As New AnnualRateDialog()
            form.ShowDialog()
            form.Dispose()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub ToggleSerializeLogin(ByVal sender As Object, ByVal e As EventArgs) Handles SerializeToggleItem.Click
        Dim Result As DialogResult
        Dim frmstatus As SetPasswordDialog
        Dim login As Common.Business.Login
        Dim facade As Database.LoginFacade
        Dim encrypted As String
        Dim bResult As DialogResult
        Try
            ' The branch follows the current SerializeValue setting. When it is off, the user
            ' confirms and sets a password, which turns it on. When it is on, one confirmation
            ' turns it off.
            If Not SettingsAccess.GetSettings().SerializeValue Then
                Result = MessageBox.Show(StringTable.GetString(-2086212015) & Environment.NewLine & StringTable.GetString(-2086212083), StringTable.GetString(-2086211886), MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                If Result = DialogResult.Yes Then
                    frmstatus = New SetPasswordDialog
                    ' Result is reused for the password dialog. Only OK moves on to saving the
                    ' password, and any other result leaves the setting unchanged.
                    Result = frmstatus.ShowDialog()
                    If Result = DialogResult.OK Then
                        facade = New Database.LoginFacade
                        ' If no user is in Preferences, the first login from the whole table is
                        ' used; otherwise the current user's first login is used. Either list
                        ' being empty makes (0) throw, and the Catch ends the handler before
                        ' anything is saved.
                        login = If(Workforce.Preferences.User Is Nothing, facade.GetAllLogins()(0), Workforce.Preferences.User.Logins(0))
                        If (Not login Is Nothing) Then
                            ' What is stored is the text passed through
                            ' HighBitSwapper.ToggleHighBit, not the text as typed.
                            encrypted = HighBitSwapper.ToggleHighBit(frmstatus.txtName.Text)
                            login.Password = encrypted
                            facade.UpdateLogin(login)
                            MessageBox.Show(StringTable.GetString(-2086211896) & Environment.NewLine & StringTable.GetString(-2086212229) & Environment.NewLine & Environment.NewLine & StringTable.GetString(-2086212293), StringTable.GetString(-2086211775), MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                            ' SerializeValue becomes True only after UpdateLogin has returned. If
                            ' the update throws, the setting stays off.
                            SettingsAccess.GetSettings().SerializeValue = True
                        End If

                    End If
                    ' The dialog is disposed on every path that created it, whether or not OK was
                    ' pressed.
                    frmstatus.Dispose()
                End If
            Else
                bResult = MessageBox.Show(StringTable.GetString(-2086212334) & Environment.NewLine & StringTable.GetString(-2086212083), StringTable.GetString(-2086212158), MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                If bResult = DialogResult.Yes Then
                    ' Turning the setting off only changes SerializeValue. The stored login
                    ' password is left as it is.
                    SettingsAccess.GetSettings().SerializeValue = False
                End If
            End If
            ' Save runs on every path that reaches it, including when the user answered No, so it
            ' may write unchanged settings. UpdateSerializationStatus is called after the save.
            SettingsAccess.GetSettings().Save()

            Me.UpdateSerializationStatus()
        Catch ex As Exception
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' Gets the license parameter.
    ''' </summary>
    ''' <value>The license parameters.</value>
    Public ReadOnly Property LicenseParameters() As String Implements Manco.Licensing.ILicenseKeyProvider.LicenseParameters
        Get
            Return "YOUR_LICENSE_PARAMETERS"
        End Get
    End Property

    Public ReadOnly Property LicenseKey() As String Implements Manco.Licensing.ILicenseKeyProvider.LicenseKey
        Get
            Return "YOUR_LICENSE_KEY"
        End Get
    End Property

    Public ReadOnly Property LicenseFileName() As String Implements Manco.Licensing.ILicenseKeyProvider.LicenseFileName
        Get
            ' Unlike the other two license properties, the file name is read from StringTable
            ' instead of being a literal.
            Return StringTable.GetString(-2086218405)
        End Get
    End Property

End Class
