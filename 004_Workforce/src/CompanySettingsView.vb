' Edits one company's settings and manages where its Access database files live. On Load,
' RetrieveCompany replaces the placeholder with the first stored company and falls back to default
' data, template and shared directories when the saved ones are missing. The backup label is then
' filled and the event handlers are attached. CompanyChanged pushes the company into the editors
' on each panel, and CompanyValidating pulls editor values back into the company and mirrors them
' into My.Settings. The file buttons copy, back up or reopen the database, and UpdateDataDirectory
' keeps DataDirectory and the displayed path in step.
Imports Common
Imports Framework.Gui

Partial Friend Class CompanySettingsView

    ''' <summary>
    ''' Captures the label's designer text on the first DisplayLastBackedUpValue call and is then
    ''' used as the format string, so later calls format the original text rather than an already
    ''' formatted one.
    ''' </summary>
    Private backupLabelFormat As String
    ' The empty company the view starts with; a form given a company replaces it before Load.
    Private ReadOnly noCompany As Business.Company = Company

#Region " Constructors "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Only Load is attached here; the other handlers, including Resize and CompanyChanged, are
        ' attached in InitializeEventHandlers, which runs after RetrieveCompany.
        AddHandler Me.Load, AddressOf Me_Load
    End Sub

#End Region

#Region " Form Events "

    ''' <summary>
    ''' The order matters: the company must be retrieved before the backup label reads
    ''' LastBackedUpDateTime and before the binding handlers are attached.
    ''' </summary>
    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs)
        RetrieveCompany()
        InitializePosition()
        DisplayLastBackedUpValue()
        InitializeEventHandlers()
    End Sub

    Private Sub Me_Resize(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Keeps the panel area 170 pixels narrower than the form; a form 800 wide gets a panel 630
        ' wide.
        PanelManager1.Width = Me.Width - 170
    End Sub

    Private Sub RetrieveCompany()
        Try

            Dim facade As New Database.CompanyFacade
            ' This is a reference comparison, so a company assigned before Load is kept. If no
            ' companies exist, indexing element 0 throws; the catch shows the message, and the
            ' directory checks below are skipped.
            If Company Is noCompany Then Company = facade.GetAllCompanies()(0)
            Dim datadir As String = My.Settings.DataDirectory
            ' A missing saved data directory is replaced by the PathUtilities default and saved at
            ' once. The text box concatenates the directory and the name, so DataDirectory
            ' "C:\Data\" with DatabaseName "hr.mdb" shows "C:\Data\hr.mdb".
            If Not IO.Directory.Exists(datadir) Then
                My.Settings.DataDirectory = PathUtilities.GetDataDirectory()
                My.Settings.Save()
            End If
            Me.txtDatabase.Text = My.Settings.DataDirectory & My.Settings.DatabaseName
            ' The check uses the company's template directory, but the fallback is written to
            ' My.Settings rather than to the company.
            If Not IO.Directory.Exists(Company.TemplateDirectory) Then
                My.Settings.TemplateDirectory = IO.Path.Combine(PathUtilities.GetParentDirectoryPath(), "Templates")
                My.Settings.Save()
            End If
            ' This runs whether or not the check above fired, so the company always takes its
            ' template directory from settings, not from its own stored value.
            Company.TemplateDirectory = My.Settings.TemplateDirectory
            ' Works like the template check, but the shared directory falls back to the user's
            ' Documents folder through the WorkingDirectory setting, which is then copied back
            ' into the company.
            If Not IO.Directory.Exists(Me.Company.SharedDirectory) Then
                My.Settings.WorkingDirectory = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
                My.Settings.Save()
            End If
            Me.Company.SharedDirectory = My.Settings.WorkingDirectory
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try
    End Sub

    Private Sub DisplayLastBackedUpValue()
        Try
            If backupLabelFormat Is Nothing Then backupLabelFormat = Me.labBackup.Text
            ' Any exception here is swallowed, and the label keeps whatever text it had before.
            Me.labBackup.Text = String.Format(backupLabelFormat, Me.Company.LastBackedUpDateTime)
        Catch ex As Exception

        End Try
    End Sub
#End Region

#Region " Initialization "

    Private Sub InitializePosition()

    End Sub

    ''' <summary>
    ''' Rebinds by calling the change handler directly; the handler ignores both arguments, so
    ''' passing Nothing is harmless.
    ''' </summary>
    Public Overrides Sub InitializeView()
        Me_CompanyChanged(Nothing, Nothing)
    End Sub

    Private Sub InitializeEventHandlers()
        AddHandler Me.CompanyChanged, AddressOf Me_CompanyChanged
        AddHandler Me.CompanyValidating, AddressOf Me_CompanyValidating
        AddHandler navGeneral.Click, AddressOf navGeneral_Click
        AddHandler navLocation.Click, AddressOf navLocation_Click
        AddHandler navAddress.Click, AddressOf navAddress_Click
        AddHandler navOptions.Click, AddressOf navOptions_Click
        AddHandler navFiles.Click, AddressOf navFiles_Click
        AddHandler Me.Resize, AddressOf Me_Resize
    End Sub

#End Region

#Region " Binding Events "

    ''' <summary>
    ''' Each panel is selected in turn before its IEditorControl children are bound to the company.
    ''' A binding failure in one editor is swallowed so the others still bind. Controls nested
    ''' inside containers on a panel are not reached, because only direct children are checked.
    ''' </summary>
    Private Sub Me_CompanyChanged(ByVal sender As Object, ByVal e As Common.CompanyEventArgs)
        If DesignMode Then Return

        For index As Integer = 0 To PanelManager1.Panels.Count - 1
            Dim mp As ManagedPanel = PanelManager1.Panels(index)
            PanelManager1.SelectedPanel = mp
            For Each control As System.Windows.Forms.Control In mp.Controls
                If (TypeOf control Is IEditorControl) Then
                    Try
                        DirectCast(control, IEditorControl).Databind(Me.Company)
                    Catch ex As Exception
                    End Try
                End If
            Next
        Next

        ' The location list is filtered by a text expression; a company with ID 5 gives "CompanyID
        ' = 5".
        LocationListPane1.Reload("CompanyID = " & Me.Company.CompanyID.ToString)

        ' The view always ends on the General panel, but the nav buttons' Checked states are not
        ' changed here.
        PanelManager1.SelectedPanel = pnlGeneral
    End Sub

    ''' <summary>
    ''' Copies every editor value into the company and also derives the setup flags. The
    ''' CancelEventArgs is never touched, so validation never cancels, and any exception aborts the
    ''' remaining assignments silently.
    ''' </summary>
    Private Sub Me_CompanyValidating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        Try
            Dim cityID As Integer = CompanyCityIDEditor1.SelectedValue
            Dim countyID As Integer = CompanyCountyIDEditor1.SelectedValue
            Dim districtID As Integer = CompanyDistrictIDEditor1.SelectedValue

            ' An unselected editor (0 or negative) falls back to the first row of that table. If
            ' the table is empty, the lookup returns 0, so the ID stays 0.
            If cityID <= 0 Then cityID = GetFirstCityID()
            If countyID <= 0 Then countyID = GetFirstCountyID()
            If districtID <= 0 Then districtID = GetFirstDistrictID()

            Me.Company.CityID = cityID
            Me.Company.CountyID = countyID
            Me.Company.DistrictID = districtID

            ' The setup flags come from whether each table has any rows; CustomersSetup is always
            ' set to False.
            Me.Company.AccountsSetup = HasSetupAccounts()
            Me.Company.Address1 = Me.CompanyAddress1Editor1.Text
            Me.Company.Address2 = Me.CompanyAddress2Editor1.Text
            Me.Company.AllowReminders = Me.CompanyAllowRemindersEditor1.Checked
            Me.Company.CompanySetup = HasSetupCompanyInfo()
            Me.Company.CustomersSetup = False
            ' Only a company not yet saved (ID 0 or less) gets a creation time and a new GUID
            ' string as its Number; existing companies keep theirs.
            If Me.Company.CompanyID <= 0 Then
                Me.Company.DateStamp = Now
                Me.Company.Number = System.Guid.NewGuid.ToString
            End If
            Me.Company.DepartmentsSetup = HasSetupDepartments()
            Me.Company.Email = Me.CompanyEmailEditor1.Text
            Me.Company.EmployeesSetup = HasSetupEmployees()
            Me.Company.FaxNumber = Me.CompanyFaxNumberEditor1.Text
            Me.Company.FirstValidPostingDate = Me.CompanyFirstValidPostingDateEditor1.Value
            Me.Company.LegalName = Me.CompanyLegalNameEditor1.Text
            Me.Company.Logo = Me.CompanyLogoEditor1.Text
            Me.Company.Name = Me.CompanyNameEditor1.Text
            Me.Company.PhoneNumber = Me.CompanyPhoneNumberEditor1.Text
            Me.Company.PositionsSetup = HasSetupPositions()
            Me.Company.PrintZeroLines = Me.CompanyPrintZeroLinesEditor1.Checked
            Me.Company.SharedDirectory = Me.CompanySharedDirectoryEditor1.Text
            Me.Company.StartDateTime = CompanyStartDateTimeEditor1.Value
            Me.Company.TaxNumber = Me.CompanyTaxNumberEditor1.Text
            Me.Company.TemplateDirectory = Me.CompanyTemplateDirectoryEditor1.Text
            Me.Company.UseChangeLog = Me.CompanyUseChangeLogEditor1.Checked
            Me.Company.Website = Me.CompanyWebsiteEditor1.Text
            Me.Company.ZipCode = Me.CompanyZipCodeEditor1.Text
            ' If reading City, District or its Country throws, the assignments after that point
            ' are skipped. Settings already assigned stay and are still saved below, and
            ' CompanyAddress3 is always cleared.
            Try
                With My.Settings
                    .CompanyLogo = Me.Company.Logo
                    .CompanyName = Me.Company.Name
                    .CompanyAddress1 = Me.Company.Address1
                    .CompanyAddress2 = Me.Company.Address2
                    .CompanyAddress3 = String.Empty
                    .CompanyCity = Me.Company.City.Name
                    .CompanyCountry = Me.Company.District.Country.Name
                    .CompanyFax = Me.Company.FaxNumber
                    .CompanyPhone = Me.Company.PhoneNumber
                    .CompanyState = Me.Company.District.Name
                    .CompanyWebURL = Me.Company.Website
                    .CompanyZip = Me.Company.ZipCode
                    .TemplateDirectory = Me.Company.TemplateDirectory
                    .WorkingDirectory = Me.Company.SharedDirectory
                End With
            Catch ex As Exception

            End Try
            My.Settings.Save()
            Application.DoEvents()
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' These three helpers return the ID of the first row. When the call or the indexing throws,
    ''' the Function ends without a Return, so VB returns the Integer default 0.
    ''' </summary>
    Private Function GetFirstCityID() As Integer
        Dim facade As New Database.CityFacade
        Try
            Return facade.GetAllCities()(0).CityID
        Catch ex As Exception

        End Try
    End Function

    Private Function GetFirstCountyID() As Integer
        Dim facade As New Database.CountyFacade
        Try
            Return facade.GetAllCounties()(0).CountyID
        Catch ex As Exception

        End Try
    End Function

    Private Function GetFirstDistrictID() As Integer
        Dim facade As New Database.DistrictFacade
        Try
            Return facade.GetAllDistricts()(0).DistrictID
        Catch ex As Exception

        End Try
    End Function

    ''' <summary>
    ''' Each nav handler checks its own button, clears the other four and shows the matching panel.
    ''' Adding a panel means updating all five handlers.
    ''' </summary>
    Private Sub navGeneral_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.navGeneral.Checked = True
        Me.navLocation.Checked = False
        Me.navAddress.Checked = False
        Me.navOptions.Checked = False
        Me.navFiles.Checked = False
        Me.PanelManager1.SelectedPanel = Me.pnlGeneral
    End Sub

    Private Sub navLocation_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.navLocation.Checked = True
        Me.navGeneral.Checked = False
        Me.navAddress.Checked = False
        Me.navOptions.Checked = False
        Me.navFiles.Checked = False
        Me.PanelManager1.SelectedPanel = Me.pnlLocation
    End Sub

    Private Sub navAddress_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.navLocation.Checked = False
        Me.navGeneral.Checked = False
        Me.navAddress.Checked = True
        Me.navOptions.Checked = False
        Me.navFiles.Checked = False
        Me.PanelManager1.SelectedPanel = Me.pnlAddress
    End Sub

    Private Sub navOptions_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.navLocation.Checked = False
        Me.navGeneral.Checked = False
        Me.navAddress.Checked = False
        Me.navOptions.Checked = True
        Me.navFiles.Checked = False
        Me.PanelManager1.SelectedPanel = Me.pnlOptions
    End Sub

    Private Sub navFiles_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.navLocation.Checked = False
        Me.navGeneral.Checked = False
        Me.navAddress.Checked = False
        Me.navOptions.Checked = False
        Me.navFiles.Checked = True
        Me.PanelManager1.SelectedPanel = Me.pnlFiles
    End Sub

    ''' <summary>
    ''' These HasSetup checks return True when the table has at least one row. On an exception the
    ''' Function falls through without a Return and yields False.
    ''' </summary>
    Private Function HasSetupDepartments() As Boolean
        Try
            Dim facade As New Database.DepartmentFacade
            Return Not (facade.GetAllDepartments().Count = 0)
        Catch ex As Exception

        End Try
    End Function

    Private Function HasSetupAccounts() As Boolean
        Try
            Dim facade As New Database.AccountFacade
            Return Not (facade.GetAllAccounts().Count = 0)
        Catch ex As Exception

        End Try
    End Function

    Private Function HasSetupCompanyInfo() As Boolean
        Try
            ' The company counts as set up as soon as the name editor holds any text; other fields
            ' are not checked.
            Dim hasName As Boolean = CompanyNameEditor1.Text.Length > 0
            If hasName Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception

        End Try
    End Function

    Private Function HasSetupEmployees() As Boolean
        Try
            Dim facade As New Database.EmployeeFacade
            Return Not (facade.GetAllEmployees().Count = 0)
        Catch ex As Exception

        End Try
    End Function

    Private Function HasSetupPositions() As Boolean
        Try
            Dim facade As New Database.PositionFacade
            Return Not (facade.GetAllPositions().Count = 0)
        Catch ex As Exception

        End Try
    End Function

    ''' <summary>
    ''' Stores only the chosen image path in the logo editor; Company.Logo picks it up in the
    ''' validating handler.
    ''' </summary>
    Private Sub btnLogo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLogo.Click
        Try
            Dim o As New OpenFileDialog
            With o
                .Title = "Find Image File"
                .Filter = "Graphics Files (BMP, GIF, JPG)|*.bmp;*.gif;*.jpg;*.jpeg"
                .CheckFileExists = True
                If (.ShowDialog() = Windows.Forms.DialogResult.OK) Then
                    Dim imageFile As String = .FileName
                    Me.CompanyLogoEditor1.Text = imageFile
                End If
            End With
        Catch ex As Exception

        End Try
    End Sub

#End Region

#Region "File Data Events"

    ''' <summary>
    ''' Copies every .mdb and .CFG file from the current data directory into the chosen folder, then
    ''' points the settings at it. The source files are copied, not deleted. A file that already
    ''' exists at the destination is left as is, so an existing database there is used instead of
    ''' the current one.
    ''' </summary>
    Private Sub btnMove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMove.Click
        Using dlg As New FolderBrowserDialog
            With dlg
                .Description = "Select a directory.  All of Workforce's data files will be moved to this directory."
                .ShowNewFolderButton = True

                If (.ShowDialog() = DialogResult.OK) Then
                    Dim newDataDirectory As String = .SelectedPath
                    Try

                    ' Copy the database and configuration files to the
                    ' new data directory if and only if they do not already exist
                    Dim databaseDirectory As New IO.DirectoryInfo(My.Settings.DataDirectory)
                    Dim databaseFiles As IO.FileInfo() = databaseDirectory.GetFiles("*.mdb")
                    Dim configurationFiles As IO.FileInfo() = databaseDirectory.GetFiles("*.CFG")
                    For Each databaseFile As IO.FileInfo In databaseFiles
                        Dim filename As String = IO.Path.GetFileName(databaseFile.Name)
                        Dim destFile As String = newDataDirectory & "\" & filename

                        If (IO.File.Exists(destFile) = False) Then
                            IO.File.Copy(databaseFile.FullName, destFile, True)
                        End If
                    Next

                    For Each configurationFile As IO.FileInfo In configurationFiles
                        Dim filename As String = IO.Path.GetFileName(configurationFile.Name)
                        Dim destFile As String = newDataDirectory & "\" & filename
                        If (IO.File.Exists(destFile) = False) Then
                            IO.File.Copy(configurationFile.FullName, destFile, True)
                        End If
                    Next

                    ' The restore time is set on the in-memory company only after every copy has
                    ' succeeded; a failed copy jumps to the message box instead.
                    Company.RestoredDateTime = Now

                    ' The displayed path is built first because UpdateDataDirectory derives the
                    ' new DataDirectory from this text box.
                    Me.txtDatabase.Text = newDataDirectory & "\" & My.Settings.DatabaseName
                    UpdateDataDirectory()
                    Catch ex As Exception
                        MessageBox.Show(Me, ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End Try
                End If
            End With
        End Using
    End Sub

    ''' <summary>
    ''' Copies the database file named in the text box to the chosen path, overwriting any file
    ''' there. Only a successful copy updates LastBackedUpDateTime and refreshes the label through
    ''' the stored format.
    ''' </summary>
    Private Sub btnBackup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBackup.Click
        Try
            Dim saveFileDlg As New SaveFileDialog

            With saveFileDlg
                .Title = "Backup"
                .Filter = "Access (*.mdb)|*.mdb"
                .InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
                If .ShowDialog() = DialogResult.OK Then
                    If IO.File.Exists(Me.txtDatabase.Text) Then
                        IO.File.Copy(Me.txtDatabase.Text, .FileName & "", True)
                        MessageBox.Show(Me, "The Backup operation has successfully completed. The file was saved to:" & Environment.NewLine & .FileName, "Information", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Company.LastBackedUpDateTime = Now
                        DisplayLastBackedUpValue()
                    Else

                        MessageBox.Show("Failed to locate the database file. Please try again using a different database file.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End If
                End If
            End With
        Catch ex As Exception
            MessageBox.Show(Me, ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Shared by the template and shared-directory buttons, which are told apart by control name.
    ''' The chosen folder is created if it does not exist yet, and only the matching editor text
    ''' changes; the company is updated during validation.
    ''' </summary>
    Private Sub btnDirectories_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTemplate.Click, btnShared.Click
        Try
            Dim source As Button = CType(sender, Button)
            Dim fileDlg As New FolderBrowserDialog
            With fileDlg
                .ShowNewFolderButton = True
                If (.ShowDialog() = Windows.Forms.DialogResult.OK) Then
                    Dim folder As String = .SelectedPath
                    If Not IO.Directory.Exists(folder) Then
                        IO.Directory.CreateDirectory(folder)
                    End If

                    Select Case source.Name
                        Case btnTemplate.Name
                            Me.CompanyTemplateDirectoryEditor1.Text = folder
                        Case btnShared.Name
                            Me.CompanySharedDirectoryEditor1.Text = folder
                    End Select
                End If
            End With
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpen.Click
        Try
            Dim openFileDlg As New OpenFileDialog

            With openFileDlg
                .Title = "Open"
                .Filter = "Access (*.mdb)|*.mdb"
                .Multiselect = False
                ' The dialog is preselected with the configured database name. UpdateDataDirectory
                ' then keeps only the folder of the picked file.
                .FileName = My.Settings.DatabaseName
                If (.ShowDialog() = Windows.Forms.DialogResult.OK) Then
                    Me.txtDatabase.Text = .FileName
                    UpdateDataDirectory()
                End If
            End With
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Saves the folder of the displayed database path as DataDirectory, with a trailing backslash,
    ''' so that concatenating DatabaseName yields a full path. For example, "D:\Data\hr.mdb" gives
    ''' "D:\Data\".
    ''' </summary>
    Private Sub UpdateDataDirectory()
        Try
            My.Settings.DataDirectory = IO.Path.GetDirectoryName(Me.txtDatabase.Text) & "\"
            My.Settings.Save()
            ' The path is rebuilt from the configured DatabaseName, so a file picked under another
            ' name is replaced. Picking "D:\Old\other.mdb" shows "D:\Old\" & DatabaseName.
            Me.txtDatabase.Text = My.Settings.DataDirectory & My.Settings.DatabaseName
            ' Init runs only after the new directory has been saved. Any failure here is
            ' swallowed, while the saved setting stays changed.
            Dim task As New DatabaseConfigTask
            task.Init()
        Catch ex As Exception

        End Try
    End Sub

#End Region

#Region " Reporting Events "

    ''' <summary>
    ''' Export and Print both build a report from the company's ToString text; any failure is
    ''' swallowed, so the user gets no message.
    ''' </summary>
    Public Overrides Sub Export()
        Try
            Dim r As New ReportDocument
            r.SetSource(Company.ToString)
            r.Normalize()
        Catch ex As Exception

        End Try
    End Sub

    Public Overrides Sub Print()
        Try
            Dim r As New ReportDocument
            r.SetSource(Company.ToString)
            r.PrintReport()
        Catch ex As Exception

        End Try
    End Sub

#End Region

#Region " Delete "

    ''' <summary>
    ''' The base delete runs with every exception swallowed, so a failed delete shows no error.
    ''' </summary>
    Public Overrides Sub Delete()
        Try
            MyBase.Delete()
        Catch ex As Exception

        End Try
    End Sub


#End Region

#Region "Cut Copy Paste Events"

    Public Overrides Sub Refresh()
        ' Wraps the current company in CompanyEventArgs inside ChangeEventArgs and raises it
        ' through NotifyChange.
        Me.NotifyChange(Me, New Framework.Gui.ChangeEventArgs(New Common.CompanyEventArgs(Company)))
    End Sub

    ''' <summary>
    ''' Cut, Copy and Paste forward to the focused control. If that control does not implement
    ''' IEditControl, or no control is focused, the cast or call throws and the exception is
    ''' swallowed, so nothing happens.
    ''' </summary>
    Public Overrides Sub Cut()
        Try
            CType(Me.ActiveControl, Common.IEditControl).Cut()
        Catch ex As Exception

        End Try
    End Sub
    Public Overrides Sub Copy()
        Try
            CType(Me.ActiveControl, Common.IEditControl).Copy()
        Catch ex As Exception

        End Try
    End Sub
    Public Overrides Sub Paste()
        Try
            CType(Me.ActiveControl, Common.IEditControl).Paste()
        Catch ex As Exception

        End Try
    End Sub

#End Region

#Region "Add New Item Clicked"

    ''' <summary>
    ''' Opens the city form modally, then rebinds the city editor so entries added in the form
    ''' appear in its list. Every exception is caught, so the cursor reset after the Try always
    ''' runs.
    ''' </summary>
    Private Sub CompanyCityIDEditor1_AddNewItemClicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles CompanyCityIDEditor1.AddNewItemClicked
        Me.Cursor = Cursors.WaitCursor
        Try
            Using frm As New CityForm
                frm.ShowDialog()
            End Using
            Me.CompanyCityIDEditor1.DataBind(Me.Company)
        Catch ex As Exception

        End Try
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Works like the city handler, but for counties through CountyForm and the county editor.
    ''' </summary>
    Private Sub CompanyCountyIDEditor1_AddNewItemClicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles CompanyCountyIDEditor1.AddNewItemClicked
        Me.Cursor = Cursors.WaitCursor
        Try
            Using frm As New CountyForm
                frm.ShowDialog()
            End Using
            Me.CompanyCountyIDEditor1.DataBind(Me.Company)
        Catch ex As Exception

        End Try
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Works like the city handler, but for districts through DistrictForm and the district editor.
    ''' </summary>
    Private Sub CompanyDistrictIDEditor1_AddNewItemClicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles CompanyDistrictIDEditor1.AddNewItemClicked
        Me.Cursor = Cursors.WaitCursor
        Try
            Using frm As New DistrictForm
                frm.ShowDialog()
            End Using
            Me.CompanyDistrictIDEditor1.DataBind(Me.Company)
        Catch ex As Exception

        End Try
        Me.Cursor = Cursors.Default
    End Sub

#End Region

End Class
