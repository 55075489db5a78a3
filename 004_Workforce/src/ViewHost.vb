'''<summary>
'''Contains the main GUI display.
'''</summary>
Friend NotInheritable Class ViewHost : Inherits UserControl

#Region "Delegates"

  ''' <summary>
  ''' The delegates for the view change events
  ''' </summary>
  ''' <param name="sender"></param>
  ''' <param name="e"></param>
  ''' <remarks></remarks>
  Private Delegate Sub SelectionHandler(ByVal sender As Object, ByVal e As Framework.Gui.ChangeEventArgs)
  ''' <summary>
  ''' These two delegates are the public signatures for reporting load state and progress to
  ''' whatever hosts this control, while the private ones above stay internal.
  ''' </summary>
  Private Delegate Sub ReloadHandler(ByVal sender As Object, ByVal e As Framework.Gui.ChangeEventArgs)
  Public Delegate Sub StateHandler(ByVal sender As Object, ByVal e As FlagTextEventArgs)
  Public Delegate Sub ProgressHandler(ByVal sender As Object, ByVal e As FlagCountEventArgs)

  ''' <summary>
  ''' ViewChanged and SubViewChanged are raised only from OnChangeRaised and handled only inside
  ''' this class, once EstablishEventHandlers has run on Load.
  ''' </summary>
  Private Event ViewChanged As SelectionHandler
  Private Event SubViewChanged As ReloadHandler
  ''' <summary>
  ''' The host can subscribe to LoadingView and LoadingProgress to follow ShowMainView, which pairs
  ''' a False-flagged start signal with the same pair again in its Finally block.
  ''' </summary>
  Public Event LoadingView As StateHandler
  Public Event LoadingProgress As ProgressHandler
#End Region

#Region "Control Events"

  Private Sub Load_Form(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

    ' Any exception while wiring the handlers is swallowed, so a failure here leaves view requests
    ' unhandled without any message.
    Try

      EstablishEventHandlers()

    Catch ex As Exception

    End Try

  End Sub


  '** sets the handlers for the main panel
  Private Sub EstablishEventHandlers()

    AddHandler ViewChanged, AddressOf ShowMainView
    AddHandler SubViewChanged, AddressOf OpenSubView

  End Sub

#End Region

#Region "Control Methods - FS Specific"

  ' Passes a string argument on as a sub view change, anything else as a main view change
  Public Sub OnChangeRaised(ByVal sender As Object, ByVal e As Framework.Gui.ChangeEventArgs)
    ' A String argument reloads a sub view inside the current control; anything else, such as a
    ' TableName value, rebuilds the main view.
    If TypeOf e.ObjectEventArgs Is String Then
      RaiseEvent SubViewChanged(sender, e)
    Else
      RaiseEvent ViewChanged(sender, e)
    End If
  End Sub

  ' Tell it what to do when it recieves a subview changed event
  Private Sub OpenSubView(ByVal sender As Object, ByVal e As Framework.Gui.ChangeEventArgs)
    Try
      ' The type check is repeated so this handler ignores non-string arguments even if raised
      ' from elsewhere.
      If Not TypeOf e.ObjectEventArgs Is String Then Exit Sub
      Dim subView As String = e.ObjectEventArgs.ToString
      ' The sub view is reloaded on the first child control, which must be a
      ' Framework.Gui.MDIControl; if the panel is empty or the cast fails, the exception is caught
      ' and nothing happens.
      CType(Controls(0), Framework.Gui.MDIControl).Reload(subView)
    Catch ex As Exception
    End Try

  End Sub

  ' The caption each view title is appended to: the main window's header caption and the default
  ' FlagTextEventArgs message.
  Private ReadOnly Property DefaultCaption() As String
    Get
      ' The caption text comes from the string table by its numeric key rather than being written
      ' inline.
      Return StringTable.GetString(-2086214999)
    End Get
  End Property

  ' Builds the control for the requested view and adds it to the panel.
  Private Sub ShowMainView(ByVal sender As Object, ByVal e As Framework.Gui.ChangeEventArgs)

    ' The caption starts as the default text and the chosen view's title is appended to it, so
    ' Employees yields the default caption followed by "Employees: Overview".
    Dim s As String = DefaultCaption
    ' Stays True for the ordinary list panes; Lists, Graphs, Reports, Diagram and the dashboard
    ' fallback set it to False, and the value is passed out in the final LoadingView.
    Dim addToFront As Boolean = True
    Try

      RaiseEvent LoadingView(Me, New FlagTextEventArgs(False, s))
      RaiseEvent LoadingProgress(Me, New FlagCountEventArgs(False, 5))
      ' Pumping messages here lets listeners repaint their loading state before the slow view
      ' construction starts.
      Application.DoEvents()

      ' If the Employees or Applicants pane is already showing, the existing pane is kept; Exit
      ' Sub inside Try still runs Finally, which reports the unchanged default caption with
      ' addToFront True.
      If TypeOf e.ObjectEventArgs Is TableName AndAlso OpenWindowIsActive(CType(CInt(e.ObjectEventArgs), TableName)) Then Exit Sub
      ' The children are copied to an array first because Clear only detaches them, and each old
      ' view must still be disposed; with no children the array is simply empty.
      Dim oldViews(Me.Controls.Count - 1) As Control
      Me.Controls.CopyTo(oldViews, 0)
      Me.Controls.Clear()
      For Each oldView As Control In oldViews
        oldView.Dispose()
      Next

      ' Progress steps 1 through 5 are raised with the True flag as the rebuild advances, each
      ' followed by a refresh so the change shows at once.
      RaiseEvent LoadingProgress(Me, New FlagCountEventArgs(True, 1))
      Refresh()

      Dim ctrl As Control = Nothing

      RaiseEvent LoadingProgress(Me, New FlagCountEventArgs(True, 2))
      Me.Refresh()

      ' An argument that is neither a String nor a TableName leaves ctrl as Nothing, so the panel
      ' ends up empty.
      If TypeOf e.ObjectEventArgs Is TableName Then
        ' This is an actual item that is asking to be displayed.  It is not
        ' a sub view.
        Dim eventArgItem As TableName
        ' The boxed enum is turned into an Integer and then back into TableName.
        eventArgItem = CInt(e.ObjectEventArgs)

        ' Don't allow new windows to open if the tab is already open
        If OpenWindowIsActive(eventArgItem) Then Exit Sub

        RaiseEvent LoadingProgress(Me, New FlagCountEventArgs(True, 3))
        Me.Refresh()
        ' Each case picks the pane to build and its title; Lists, Diagram and the dashboard
        ' fallback also route their own selections back through OnChangeRaised, so choosing an
        ' item there opens a new view here.
        Select Case eventArgItem
          Case TableName.Accruals
            s &= "Accruals: Overview" : ctrl = New AccrualListPane
          Case TableName.Lists
            s &= "List Builder" : ctrl = New MaintenanceMenu : AddHandler CType(ctrl, MaintenanceMenu).SelectionChanged, New MaintenanceMenu.SelectionChangedHandler(AddressOf OnChangeRaised)
            addToFront = False
          Case TableName.Graphs
            s &= "Statistics" : ctrl = New ChartHostForm
            addToFront = False
          Case TableName.Reports
            s &= "Report Builder" : ctrl = New ReportSelectionForm
            addToFront = False
          Case TableName.Locations : s &= "Locations: Overview" : ctrl = New LocationListPane
          Case TableName.Applicants : s &= "Applicants: Overview" : ctrl = New ApplicantListPane
          Case TableName.Departments : s &= "Departments: Overview" : ctrl = New DepartmentListPane
          Case TableName.Positions : s &= "Positions: Overview" : ctrl = New PositionPane
          Case TableName.Employees : s &= "Employees: Overview" : ctrl = New EmployeeListPane
          Case TableName.Grants : s &= "Grants: Overview" : ctrl = New GrantListPane
          Case TableName.Photos : s &= "Photos: Overview" : ctrl = New PhotoListPane
          Case TableName.Reviews : s &= "Reviews: Overview" : ctrl = New ReviewListPane
          Case TableName.Codes : s &= "Codes: Overview" : ctrl = New CodeListPane
          Case TableName.Laborers : s &= "Laborers: Overview" : ctrl = New LaborerListPane
          Case TableName.Logs : s &= "Logs: Overview" : ctrl = New LogListPane
          Case TableName.Annuals : s &= "Annuals: Overview" : ctrl = New AnnualListPane
          Case TableName.Users : s &= "Users: Overview" : ctrl = New UserListPane
          Case TableName.Permissions : s &= "Permissions: Overview" : ctrl = New PermissionListPane
          Case TableName.Documents : s &= "Documents: Overview" : ctrl = New DocumentListPane
          Case TableName.Logins : s &= "Logins: Overview" : ctrl = New LoginListPane
          Case TableName.Countries : s &= "Nations: Overview" : ctrl = New CountryListPane
          Case TableName.Cities : s &= "Cities: Overview" : ctrl = New CityListPane
          Case TableName.Counties : s &= "Counties: Overview" : ctrl = New CountyListPane
          Case TableName.Accounts : s &= "Accounts: Overview" : ctrl = New AccountListPane
          Case TableName.AccountTypes : s &= "Account Types: Overview" : ctrl = New AccountTypeListPane
          Case TableName.Categories : s &= "Categories: Overview" : ctrl = New CategoryListPane
          Case TableName.CategoryTypes : s &= "Category Types: Overview" : ctrl = New CategoryTypeListPane
          Case TableName.DocumentTypes : s &= "Document Types: Overview" : ctrl = New DocumentTypeListPane
          Case TableName.GenderTypes : s &= "Genders: Overview" : ctrl = New GenderTypeListPane
          Case TableName.MobilityTypes : s &= "Mobilities: Overview" : ctrl = New MobilityTypeListPane
          Case TableName.ReviewTypes : s &= "Review Types: Overview" : ctrl = New ReviewTypeListPane
          Case TableName.StatusTypes : s &= "Status Types: Overview" : ctrl = New StatusTypeListPane
          Case TableName.VeteranTypes : s &= "Veteran Types: Overview" : ctrl = New VeteranTypeListPane
          Case TableName.References : s &= "References: Overview" : ctrl = New ReferenceListPane
          Case TableName.Diagram : s &= "Organizational Diagram" : ctrl = New MainMenuForm : CType(ctrl, MainMenuForm).AddChangeHandler(New ChangeNotifierPanel.ChangeHandler(AddressOf OnChangeRaised))
            addToFront = False
          Case TableName.Days : s &= "Work Days" : ctrl = New DayListPane
          Case TableName.Wages : s &= "Wages: Overview" : ctrl = New WageListPane
          Case TableName.Weeks : s &= "Work Weeks" : ctrl = New WeekListPane
          Case Else
            ' Unlisted TableName values fall back to the dashboard without appending a title, so
            ' its caption is the default text alone.
            ctrl = New DashboardForm : AddHandler CType(ctrl, DashboardForm).Changed, New DashboardForm.ChangeHandler(AddressOf OnChangeRaised)
            addToFront = False
        End Select
      End If

      RaiseEvent LoadingProgress(Me, New FlagCountEventArgs(True, 4))
      Me.Refresh()

      If (Not ctrl Is Nothing) Then
        ' The new view fills the whole panel, and it is the only child after the Clear above.
        ctrl.Dock = DockStyle.Fill
        Controls.Add(ctrl)

        RaiseEvent LoadingProgress(Me, New FlagCountEventArgs(True, 5))
        Application.DoEvents()
      End If

    Catch ex As Exception
      ' Errors while building a view are shown to the user, and Finally still ends the loading
      ' state.
      MessageBox.Show(ex.Message)
    Finally
      RaiseEvent LoadingProgress(Me, New FlagCountEventArgs(False, 5))
      ' The last signal carries the full caption and the addToFront flag, for example the default
      ' caption plus "Report Builder" with False for Reports.
      RaiseEvent LoadingView(Me, New FlagTextEventArgs(addToFront, s))
    End Try

  End Sub

  ''' <summary>
  ''' Returns True only for Employees or Applicants when the matching pane is the first child; every
  ''' other table always gives False.
  ''' </summary>
  Private Function OpenWindowIsActive(ByVal e As TableName) As Boolean

    Try

      ' An empty panel has no active window, which also avoids indexing Controls(0).
      If Controls.Count <= 0 Then Return False
      Select Case e
        Case TableName.Employees : If (TypeOf Controls(0) Is EmployeeListPane) Then Return True
        Case TableName.Applicants : If (TypeOf Controls(0) Is ApplicantListPane) Then Return True
      End Select

      Return False
    Catch ex As Exception
    End Try

  End Function

#End Region

End Class
