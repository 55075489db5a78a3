Imports System.ComponentModel
Imports System.Reflection
Imports System.Runtime.Serialization
Imports DevComponents.DotNetBar

' The shell: start-up tasks, sign-in, and the main window. The licence stand-in refuses, so New MainForm ends the
' process; the window is built here as its constructor would build it, minus that check (see BuildMainWindow).
Public Class ShellTests

    <Fact>
    Public Sub StartupTasksRunInOrderAndConnectToTheShippedDatabase()
        Dim tasks As New StartupTaskList()
        Assert.Equal({GetType(HideSplashTask), GetType(DatabaseConfigTask), GetType(LoginTask)}, tasks.ConvertAll(Function(t) t.GetType()))
        SettingsAccess.GetSettings().SerializeValue = False
        SettingsAccess.GetSettings().DataDirectory = "|DataDirectory|"
        For Each task As StartupTask In tasks
            task.Init()
        Next
        Dim data As String = Path.Combine(New DirectoryInfo(Application.StartupPath).Parent.FullName, "Data", "dbResource.mdb")
        Assert.Contains("Data Source=" & data & ";", Database.AccessDb.ConnectionString)
    End Sub

    <Fact>
    Public Sub SignInIsAskedWhenProtectedAndCancellingItStops()
        SettingsAccess.GetSettings().SerializeValue = True
        Try
            Dim shown As Type = Nothing
            Assert.Throws(Of ValidationException)(Sub() Answering(Sub() Call New LoginTask().Init(), Sub(f)
                                                                                        shown = f.GetType()
                                                                                        f.DialogResult = DialogResult.Cancel
                                                                                    End Sub))
            Assert.Equal(GetType(LoginForm), shown)
        Finally
            SettingsAccess.GetSettings().SerializeValue = False
        End Try
    End Sub

    <Fact>
    Public Sub TheErrorReportLeavesTheErrorOnTheClipboardAsPlainText()
        Dim failure As New InvalidOperationException("report me")
        Answering(Sub() ApplicationLauncher.Application_ThreadException(Nothing, New Threading.ThreadExceptionEventArgs(failure)), Sub(f) f.DialogResult = DialogResult.Cancel)
        Assert.Equal(failure.ToString(), Clipboard.GetText())
    End Sub

    <Fact>
    Public Sub AWrongPasswordAtSignInLeavesTheDialogOpenForAnotherTry()
        TestDatabase.UseFreshDatabase()
        Dim login As Common.Business.Login = New Database.LoginFacade().GetLogin(1)
        login.Password = HighBitSwapper.ToggleHighBit("secret") : Call New Database.LoginFacade().UpdateLogin(login)
        SettingsAccess.GetSettings().SerializeValue = True
        Try
            ' The wrong password is confirmed outside the answer, its message closed, then the right one confirmed.
            Dim dialog As LoginForm = Nothing
            Using retry As New Timer With {.Interval = 300}
                AddHandler retry.Tick, Sub()
                                           retry.Stop() : dialog.txtPassword.Text = "secret" : dialog.AcceptButton.PerformClick()
                                       End Sub
                Dim shown As List(Of Type) = Answering(Sub() Call New LoginTask().Init(),
                    Sub(f)
                        dialog = CType(f, LoginForm) : dialog.txtName.Text = "Admin" : dialog.txtPassword.Text = "wrong"
                        dialog.BeginInvoke(New MethodInvoker(AddressOf dialog.AcceptButton.PerformClick))
                    End Sub,
                    Sub(f)
                        f.Close() : retry.Start()
                    End Sub)
                Assert.Single(shown, GetType(LoginForm))
                Assert.Equal(2, shown.Count)
            End Using
        Finally
            SettingsAccess.GetSettings().SerializeValue = False
        End Try
    End Sub

    <Fact>
    Public Sub SignInAcceptsTheRightPasswordRefusesAWrongOneAndStoresAResetPassword()
        TestDatabase.UseFreshDatabase()
        Dim facade As New Database.LoginFacade
        Dim login As Common.Business.Login = facade.GetLogin(1)
        login.Password = HighBitSwapper.ToggleHighBit("secret") : login.IsReset = True : facade.UpdateLogin(login)

        Assert.Equal(LoginResult.EntryError, LoginService.Authenticate("Admin", "wrong"))
        Assert.Equal(LoginResult.EntryError, LoginService.Authenticate("Nobody", "secret"))
        ' Cancelling the required reset refuses the sign-in.
        Assert.Equal({GetType(NewAccountDialog)}, Answering(Sub() Assert.Equal(LoginResult.EntryError, LoginService.Authenticate("Admin", "secret")), Sub(f) f.Close()))
        Assert.Equal({GetType(NewAccountDialog)}, Answering(Sub() Assert.Equal(LoginResult.Success, LoginService.Authenticate("Admin", "secret")),
            Sub(f)
                CType(f, NewAccountDialog).txtNewPassword.Text = "changed"
                f.DialogResult = DialogResult.OK
            End Sub))
        Assert.Equal("Admin", Preferences.User.Name)
        Assert.False(facade.GetLogin(1).IsReset)
        Assert.Equal(LoginResult.Success, LoginService.Authenticate("Admin", "changed"))

        ' An empty password takes the default entry, which is then stored on the login.
        login = facade.GetLogin(1) : login.Password = "" : facade.UpdateLogin(login)
        SettingsAccess.GetSettings()("DefaultEntry") = "start"
        Assert.Equal(LoginResult.Success, LoginService.Authenticate("Admin", "start"))
        Assert.Equal(HighBitSwapper.ToggleHighBit("start"), facade.GetLogin(1).Password)
    End Sub

    <Fact>
    Public Sub TheLicenceIsRefusedAndOnlyOneInstanceRuns()
        Assert.Throws(Of LicenseException)(Sub() LicenseManager.Validate(GetType(MainForm), BuildMainWindow()))
        Assert.False(MainForm.AcquireSingleInstance())
        Assert.True(MainForm.AcquireSingleInstance())
    End Sub

    <Fact>
    Public Sub EachMenuAndToolbarItemReachesItsViewOrForm()
        TestDatabase.UseFreshDatabase()
        Dim w As MainForm = BuildMainWindow()
        w.Show()
        Assert.Same(w.SideHost, w.ContainerPanel.Controls(0))
        w.SetMenuItemsEnabled(True)

        For Each item As KeyValuePair(Of ButtonItem, Type) In New Dictionary(Of ButtonItem, Type) From {
                {w.MenuItem22, GetType(DashboardForm)}, {w.MenuItem55, GetType(DashboardForm)}, {w.MenuItem23, GetType(ReportSelectionForm)},
                {w.UndoItem, GetType(MaintenanceMenu)}, {w.ReplaceItem, GetType(MainMenuForm)}, {w.RedoItem, GetType(UserListPane)},
                {w.CopyItem, GetType(PermissionListPane)}, {w.MenuItem28, GetType(AccountListPane)}, {w.MenuItem30, GetType(LocationListPane)},
                {w.MenuItem31, GetType(PositionPane)}, {w.MenuItem32, GetType(ReferenceListPane)}, {w.MenuItem34, GetType(ApplicantListPane)},
                {w.CloseItem, GetType(ApplicantListPane)}, {w.MenuItem35, GetType(EmployeeListPane)}, {w.SaveAsItem, GetType(EmployeeListPane)},
                {w.MenuItem29, GetType(DepartmentListPane)}}
            Click(item.Key)
            Assert.IsType(item.Value, w.SideHost.Controls(0))
        Next

        ' The list commands act on the pane the view host shows.
        Dim grid As DataGridView = CType(w.SideHost.Controls(0), DepartmentListPane).DepartmentList
        Application.DoEvents()
        Dim rows As Integer = grid.Rows.Count
        Dim department As New Common.Business.Department With {.Name = "Sales"}
        Call New Database.DepartmentFacade().InsertDepartment(department)
        Click(w.RefreshItem)
        Assert.Equal(rows + 1, grid.Rows.Count)

        For Each item As KeyValuePair(Of ButtonItem, Type) In New Dictionary(Of ButtonItem, Type) From {
                {w.MenuItem3, GetType(ApplicantForm)}, {w.ReportsItem, GetType(ApplicantForm)}, {w.MenuItem5, GetType(EmployeeForm)},
                {w.MenuItem53, GetType(EmployeeForm)}, {w.MenuItem6, GetType(AccrualForm)}, {w.ColorSchemeItem, GetType(AccrualForm)},
                {w.MenuItem7, GetType(ReviewForm)}, {w.MenuItem8, GetType(TargetForm)}, {w.MenuItem9, GetType(DocumentForm)},
                {w.NewItem, GetType(GrantForm)}, {w.OpenItem, GetType(PhotoForm)}, {w.MenuItem10, GetType(PlanForm)},
                {w.PreferencesItem, GetType(ApplicantOfferForm)}, {w.MenuItem27, GetType(CompanyForm)}, {w.CutItem, GetType(AnnualRateDialog)},
                {w.MenuItem52, GetType(AboutForm)}}
            Assert.Equal({item.Value}, Answering(Sub() Click(item.Key), Sub(f) f.Close()))
        Next

        ' Each report writes its workbook (Employees, Applicants, FMLA and Terminations build their SQL from hidden texts).
        For Each item As KeyValuePair(Of ButtonItem, Type) In New Dictionary(Of ButtonItem, Type) From {
                {w.MenuItem38, GetType(Framework.Reports.AccrualReport)}, {w.MenuItem39, GetType(Framework.Reports.TargetReport)},
                {w.MenuItem40, GetType(EmployeeReport2)}, {w.MenuItem41, GetType(Framework.Reports.DepartmentReport)},
                {w.MenuItem42, GetType(Framework.Reports.DocumentReport)}, {w.MenuItem44, GetType(Framework.Reports.LocationReport)},
                {w.MenuItem45, GetType(Framework.Reports.ScoreReport)}, {w.MenuItem46, GetType(Framework.Reports.ReviewReport)},
                {w.MenuItem47, GetType(Framework.Reports.GrantReport)}, {w.MenuItem48, GetType(Framework.Reports.PlanReport)}}
            Dim file As String = Path.Combine(Path.GetTempPath(), CType(Activator.CreateInstance(item.Value), Common.Reports.XLReport).Name & ".xml")
            IO.File.Delete(file)
            Assert.Empty(Answering(Sub() Click(item.Key), Sub(f) f.Close()))
            Assert.True(IO.File.Exists(file), file)
        Next

        Click(w.MenuItem15)
        Assert.True(w.IsDisposed)
    End Sub

    <Fact>
    Public Sub SecurityTogglesPasswordProtectionForTheSignedInUser()
        TestDatabase.UseFreshDatabase()
        Dim clerk As Integer = New Database.UserFacade().InsertUser(New Common.Business.User With {.Name = "Clerk"})
        Call New Database.LoginFacade().InsertLogin(New Common.Business.Login With {.UserID = clerk, .Password = HighBitSwapper.ToggleHighBit("c")})
        Assert.Equal(LoginResult.Success, LoginService.Authenticate("Clerk", "c"))
        SettingsAccess.GetSettings().SerializeValue = False
        Dim w As MainForm = BuildMainWindow()
        Answering(Sub() Click(w.SerializeToggleItem), Sub(f) f.DialogResult = DialogResult.Yes,
            Sub(f)
                CType(f, SetPasswordDialog).txtName.Text = "guarded"
                f.DialogResult = DialogResult.OK
            End Sub, Sub(f) f.Close())
        Assert.True(SettingsAccess.GetSettings().SerializeValue)
        Assert.Equal(LoginResult.Success, LoginService.Authenticate("Clerk", "guarded"))

        Answering(Sub() Click(w.SerializeToggleItem), Sub(f) f.DialogResult = DialogResult.Yes)
        Assert.False(SettingsAccess.GetSettings().SerializeValue)
        w.Dispose()
    End Sub

    <Fact>
    Public Sub AnErrorInTheWindowOpensTheCrashReport()
        Assert.Equal({GetType(ErrorReportForm)}, Answering(Sub() ApplicationLauncher.Application_ThreadException(Me, New Threading.ThreadExceptionEventArgs(New Exception("boom"))),
            Sub(f) CType(f, ErrorReportForm).DismissButton.PerformClick()))
    End Sub

    ''' <summary>
    ''' The main window as its constructor builds it (the Form constructors, then InitializeComponent), without the
    ''' constructor's licence check, which the refusing stand-in answers by ending the process.
    ''' </summary>
    Private Shared Function BuildMainWindow() As MainForm
        Dim w As MainForm = CType(FormatterServices.GetUninitializedObject(GetType(MainForm)), MainForm)
        GetType(Office2007Form).GetConstructor(Type.EmptyTypes).Invoke(w, Nothing)
        GetType(MainForm).GetMethod("InitializeComponent", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(w, Nothing)
        Return w
    End Function

    Private Shared Sub Click(ByVal item As ButtonItem)
        CType(GetType(BaseItem).GetProperty("StripItem", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(item), ToolStripItem).PerformClick()
    End Sub

    ''' <summary>
    ''' Runs action; each modal window it opens is handed, in turn, to the next answer. Returns their types.
    ''' </summary>
    Private Shared Function Answering(ByVal action As Action, ByVal ParamArray answers As Action(Of Form)()) As List(Of Type)
        Dim seen As New List(Of Form)
        Using timer As New Timer With {.Interval = 100}
            AddHandler timer.Tick, Sub()
                                       For Each f As Form In Application.OpenForms
                                           If f.Modal AndAlso f.Visible AndAlso Not seen.Contains(f) AndAlso seen.Count < answers.Length Then
                                               seen.Add(f) : answers(seen.Count - 1)(f) : Exit For
                                           End If
                                       Next
                                   End Sub
            timer.Start()
            action()
        End Using
        Return seen.ConvertAll(Function(f) f.GetType())
    End Function

End Class
