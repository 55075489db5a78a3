' Runs the main window's startup and its command handlers. On load it resets the progress bar,
' checks the license, shows the connection state, shows the window and then subscribes to
' SideHost's loading events. Menu commands either act on SideHost's first child control, and only
' when that control is a BaseListPane, or open a modal dialog that is disposed once it closes.
' Shared state is the _license object, the _singleInstanceMutex field and SideHost. Nearly every
' handler swallows its exceptions, so a failing step leaves the UI as it was.
Imports Framework.Gui
Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.Rendering

Imports Framework
Imports Manco.Licensing

Partial Friend NotInheritable Class MainForm
    Inherits DevComponents.DotNetBar.Office2007Form

#Region " Properties "
    ''' <summary>
    ''' These are declared WithEvents so that the Handles clauses further down can bind their Click
    ''' events.
    ''' </summary>
    Friend WithEvents FileMenuItem As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ReportsItem As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents PreferencesItem As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ColorSchemeItem As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents PrintItem As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents RefreshItem As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ProgressBar As DevComponents.DotNetBar.CustomizeItem
    Friend WithEvents MainBar As DevComponents.DotNetBar.Bar
    Friend WithEvents StatusItem As DevComponents.DotNetBar.CustomizeItem
    Friend WithEvents MainDockSite As DevComponents.DotNetBar.DockSite
    Friend WithEvents NewItem As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents OpenItem As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents SaveAsItem As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents CloseItem As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ReplaceItem As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents UndoItem As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents RedoItem As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents CopyItem As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents PasteItem As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents CutItem As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents SelectAllItem As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ZoomItem As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents SerializeToggleItem As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ImageListIcons As System.Windows.Forms.ImageList
    Friend WithEvents ToolbarItemOne As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ToolbarItemTwo As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ToolbarItemThree As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents MainRibbonGroup As DevComponents.DotNetBar.RibbonTabItemGroup

#End Region

#Region " Arrange Items Methods "

#Region " Check Mutex "
    ''' <summary>
    ''' Returns True when another process already created the named mutex, meaning an instance is
    ''' running, and False when this call created it. The mutex is kept in a shared field so it
    ''' stays referenced, and its name stays held, for as long as the application runs.
    ''' </summary>
    Public Shared Function AcquireSingleInstance() As Boolean
        Dim created As Boolean
        _singleInstanceMutex = New System.Threading.Mutex(False, "WorkforceApp", created)
        Return Not created
    End Function
#End Region

#Region " On Form Load "
    ''' <summary>
    ''' The progress calls trace a fixed scale. (False, 5) hides the bar and sets its maximum to 5,
    ''' then (True, 1), (True, 2) and (True, 3) show it at those values. The Finally block hides it
    ''' again whether or not a step failed.
    ''' </summary>
    Private Sub RunStartupSequence(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Try
            BarManager.DefinitionName = "tgIncomplete"

            UpdateProgressBar(Me, New FlagCountEventArgs(False, 5))
            BarManager.ForceDefinitionLoad()
            CheckLicense()
            ' CheckLicense can call Application.Exit, which closes the form; if the form has been
            ' disposed, End stops the process at once instead of going on to show it.
            If Me.IsDisposed Then End
            UpdateSerializationStatus()
            UpdateProgressBar(Me, New FlagCountEventArgs(True, 1))
            Me.BringToFront()
            Me.Show()
            UpdateProgressBar(Me, New FlagCountEventArgs(True, 2))
            ' This lets the newly shown window paint before the pane events are wired up.
            Application.DoEvents()
            BindPaneEvents()
            UpdateProgressBar(Me, New FlagCountEventArgs(True, 3))
        Catch ex As Exception
        Finally
            UpdateProgressBar(Me, New FlagCountEventArgs(False, 5))
        End Try
    End Sub
#End Region

#Region " Load License Information "
    ''' <summary>
    ''' The unlock dialog appears only for an expired or evaluation license. A cancelled dialog or a
    ''' blank key exits only when the license is expired, so an evaluation user can carry on. VB's
    ''' Or and And do not short-circuit, so GetUnlockKey is called even when the dialog returns
    ''' something other than OK.
    ''' </summary>
    Private Sub CheckLicense()
        Try
            If (_license.IsExpired() Or _license.IsEvaluation) Then
                Dim regF As New UnlockForm
                regF.LoadLicense(_license)
                If (regF.ShowDialog() = Windows.Forms.DialogResult.OK And regF.GetUnlockKey().Trim <> String.Empty) Then
                    _license.UnlockKey = regF.GetUnlockKey()
                Else
                    If _license.IsExpired Then
                        Application.Exit()
                    End If
                End If
            End If
            ' IsValid is checked after any new unlock key has been assigned, so a key entered in
            ' the dialog can make it pass.
            If _license.IsValid() Then
            Else
                MessageBox.Show("License is not Valid", "Attention", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                Application.Exit()
            End If
            ' Application.Exit above does not return from this method early, so the navigator is
            ' still set up here; the caller's IsDisposed check handles the exit case.
            ContentHost.SetNavigator(SideHost)
            SideHost.OnChangeRaised(Me, New Framework.Gui.ChangeEventArgs(TableName.Home))
        Catch ex As Exception
        End Try
    End Sub
#End Region

#Region " Handle Information Visibility "
    ''' <summary>
    ''' The toggle's check state is the inverse of SerializeValue. When SerializeValue is True, the
    ''' toggle is unchecked and reads "Show info", while the label shows a green "Connect". When it
    ''' is False, the toggle is checked and reads "Hide info", while the label shows a red
    ''' "Disconnect".
    ''' </summary>
    Private Sub UpdateSerializationStatus()
        Try
            SerializeToggleItem.Checked = Not SettingsAccess.GetSettings().SerializeValue
            If SerializeToggleItem.Checked Then
                SerializeToggleItem.Text = "Hide info"
            Else
                SerializeToggleItem.Text = "Show info"
            End If
            If SettingsAccess.GetSettings().SerializeValue Then
                InfoLabel.Text = "Connect"
                InfoLabel.ForeColor = Color.Green
                InfoLabel.Visible = True
            Else
                InfoLabel.Text = "Disconnect"
                InfoLabel.ForeColor = Color.Red
                InfoLabel.Visible = True
            End If
        Catch ex As Exception
        End Try
    End Sub
#End Region

#Region " Attach State Changed Handler "
    ''' <summary>
    ''' This must run only once; a second call would subscribe both handlers again, and every event
    ''' would then be handled twice.
    ''' </summary>
    Private Sub BindPaneEvents()
        AddHandler SideHost.LoadingView, New ViewHost.StateHandler(AddressOf ApplyStatusUpdate)
        AddHandler SideHost.LoadingProgress, New ViewHost.ProgressHandler(AddressOf UpdateProgressBar)
    End Sub
#End Region

#Region " Handle Progress Change "
    ''' <summary>
    ''' Flag False hides the bar and resets its scale to Count, while Flag True shows it and moves
    ''' it to Count. For example, (False, 5) followed by (True, 3) shows the bar three steps into
    ''' five.
    ''' </summary>
    Private Sub UpdateProgressBar(ByVal sender As Object, ByVal e As FlagCountEventArgs)
        Try
            If Not e.Flag Then
                ProgressItem.Visible = e.Flag
                ProgressItem.Maximum = e.Count
            Else
                ProgressItem.Visible = e.Flag
                ProgressItem.Value = e.Count
            End If
            ' Repainting and pumping messages here keep the bar moving while the caller's work
            ' runs on the UI thread.
            Me.Refresh()
            Application.DoEvents()
        Catch
        End Try
    End Sub
#End Region

#Region " Handle State Change "
    ''' <summary>
    ''' The message goes to the toolbar status text, and the flag turns the list commands on or off
    ''' as a group.
    ''' </summary>
    Private Sub ApplyStatusUpdate(ByVal sender As Object, ByVal e As FlagTextEventArgs)
        Try
            ToolbarHost.SetStatusText(e.Message)
            SetMenuItemsEnabled(e.Flag)
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Every item in this group must follow the same state, so any new list-pane command belongs in
    ''' this list too.
    ''' </summary>
    Public Sub SetMenuItemsEnabled(ByVal bValue As Boolean)
        Try
            RefreshItem.Enabled = bValue
            OpenActionItem.Enabled = bValue
            PrintItem.Enabled = bValue
            MenuItem54.Enabled = bValue
            PrintActionItem.Enabled = bValue
            DeleteActionItem.Enabled = bValue
            SelectAllActionItem.Enabled = bValue
            ActiveActionItem.Enabled = bValue
            InactiveActionItem.Enabled = bValue
            ExportActionItem.Enabled = bValue
            RefreshActionItem.Enabled = bValue

        Catch
        End Try
    End Sub
#End Region

#Region " Handle Applicant Dialog "
    ''' <summary>
    ''' The Reports toolbar item and MenuItem3 both open the applicant dialog modally; it is
    ''' disposed once ShowDialog returns.
    ''' </summary>
    Private Sub ShowApplicantDialog(ByVal sender As Object, ByVal e As System.EventArgs) Handles ReportsItem.Click, MenuItem3.Click
        Try
            Dim fm As New ApplicantForm
            fm.ShowDialog()
            fm.Dispose()
        Catch
        End Try
    End Sub
#End Region

#Region " Handle Delete "
    ''' <summary>
    ''' MenuItem54 is one of the items SetMenuItemsEnabled switches, so delete is unavailable while
    ''' it is disabled.
    ''' </summary>
    Private Sub DeleteActivePane(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem54.Click, MenuItem17.Click
        Try
            If SideHost.Controls.Count > 0 Then
                ' Only the first control in SideHost is treated as the active pane. An empty
                ' panel or a non-list pane does nothing.
                If Not TypeOf SideHost.Controls.Item(0) Is BaseListPane Then Return
                CType(SideHost.Controls.Item(0), BaseListPane).Delete()
            End If
        Catch

        End Try
    End Sub
#End Region

#Region " Handle Employee Dialog "
    Private Sub ShowEmployeeDialog(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem53.Click, MenuItem5.Click
        Try
            Dim fm As New EmployeeForm
            fm.ShowDialog()
            fm.Dispose()
        Catch
        End Try
    End Sub
#End Region

#Region " Handle Applicant Offer Dialog "
    Private Sub ShowApplicantOfferDialog(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PreferencesItem.Click
        Try
            Dim fm As New ApplicantOfferForm
            fm.ShowDialog()
            fm.Dispose()
        Catch
        End Try
    End Sub
#End Region

#Region " Handle Print "
    ''' <summary>
    ''' This uses the same first-control rule as delete and refresh, written as a nested If instead
    ''' of an early Return.
    ''' </summary>
    Private Sub PrintActivePane(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintItem.Click
        Try
            If SideHost.Controls.Count > 0 Then
                If TypeOf SideHost.Controls.Item(0) Is BaseListPane Then
                    CType(SideHost.Controls.Item(0), BaseListPane).Print()
                End If
            End If
        Catch
        End Try
    End Sub
#End Region

#Region " Handle Refresh  "
    ''' <summary>
    ''' The control is cast so that BaseListPane's Refresh is called on the pane.
    ''' </summary>
    Private Sub RefreshActivePane(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RefreshItem.Click, MenuItem25.Click
        Try
            If SideHost.Controls.Count > 0 Then
                If Not TypeOf SideHost.Controls.Item(0) Is BaseListPane Then Return
                CType(SideHost.Controls.Item(0), BaseListPane).Refresh()
            End If
        Catch
        End Try
    End Sub
#End Region

#Region " Handle Accrual Dialog "
    ''' <summary>
    ''' ColorSchemeItem and MenuItem6 both open the accrual dialog, despite the toolbar item's name.
    ''' </summary>
    Private Sub ShowAccrualDialog(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ColorSchemeItem.Click, MenuItem6.Click
        Try
            Dim fm As New AccrualForm
            fm.ShowDialog()
            fm.Dispose()
        Catch
        End Try
    End Sub
#End Region

#End Region

End Class
