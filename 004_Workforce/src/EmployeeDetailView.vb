' Shows one employee across a set of managed panels and copies the edited values back onto
' Employee. On load it wires resizing, the EmployeeChanged and EmployeeValidating events, the
' navigation items, the letter links and the combos' add-new buttons. Databind selects each panel
' in turn, pushes Employee into its editor controls, then sets the caption and returns to the
' general panel. ValidateEmployee reads the editors back, replaces most unchosen lookup IDs with
' the first row from the matching facade, and writes every field onto Employee, cancelling the
' event if anything throws.
Imports Common
Imports Common.Business
Imports Framework.Gui

Partial Friend NotInheritable Class EmployeeDetailView
    Inherits EmployeeBaseView

#Region " Initialize Form "

  ''' <summary>
  ''' Layout runs before the handlers are attached; calling InitializeEventHandlers a second time
  ''' would attach every handler again, so each event would then run its handler twice.
  ''' </summary>
  Private Sub HandleFormLoad(ByVal sender As Object, ByVal e As EventArgs)
    InitializeLayout()
    InitializeEventHandlers()
  End Sub

  ''' <summary>
  ''' Keeps the panel manager 170 pixels narrower than the form; a form 900 wide gives a panel
  ''' manager 730 wide.
  ''' </summary>
  Private Sub HandleSizeChanged(ByVal sender As Object, ByVal e As EventArgs)
    GetPanelManager().Width = Me.Width - 170
  End Sub

  Private Sub InitializeLayout()
  End Sub

  Public Overrides Sub InitializeView()
    ' Databind never reads its Sender or e arguments, only Employee, so passing Nothing for both
    ' is enough for an initial bind.
    Databind(Nothing, Nothing)
  End Sub

  Private Sub InitializeEventHandlers()
    AddHandler Me.Resize, AddressOf HandleSizeChanged

    ' Databind fits the EmployeeChanged signature, so each change of employee rebinds every panel
    ' and resets the caption.
    AddHandler EmployeeChanged, AddressOf Databind
    ' ValidateEmployee takes CancelEventArgs, so whoever raises EmployeeValidating can read
    ' e.Cancel to learn that the copy onto Employee did not finish.
    AddHandler EmployeeValidating, AddressOf ValidateEmployee

    ' Navigation
    AddHandler GetGeneralNav().Click, AddressOf ExecuteNavigateGeneralPanel
    AddHandler GetAccrualNav().Click, AddressOf ExecuteNavigateAccrualPanel
    AddHandler GetAnnualNav().Click, AddressOf ExecuteNavigateAnnualPanel
    AddHandler GetDocumentNav().Click, AddressOf ExecuteNavigateDocumentPanel
    ' Grant, photo, review, target, detail, comment, position and contact go through On...
    ' handlers, while the first four items use the ExecuteNavigate... methods in this class.
    AddHandler GetGrantNav().Click, AddressOf OnGrantPanelSelected
    AddHandler GetPhotoNav().Click, AddressOf OnPhotoPanelSelected
    AddHandler GetReviewNav().Click, AddressOf OnReviewPanelSelected
    AddHandler GetTargetNav().Click, AddressOf OnTargetPanelSelected
    AddHandler detailNav.Click, AddressOf OnDetailPanelSelected
    AddHandler commentNav.Click, AddressOf OnCommentPanelSelected
    AddHandler positionNav.Click, AddressOf OnPositionPanelSelected
    AddHandler contactNav.Click, AddressOf OnContactPanelSelected

    ' Letters, the status change and the combos' add-new buttons
    AddHandler _agreementLink.LinkClicked, AddressOf OnAgreementLinkClicked
    AddHandler _separationLink.LinkClicked, AddressOf OnSeparationLinkClicked
    ' The status combo has two handlers: one reacts to a new selection, the other to its add-new
    ' button.
    AddHandler StatusEditor.SelectedValueChanged, AddressOf OnStatusChanged
    AddHandler StatusEditor.AddNewItemClicked, AddressOf OnAddNewStatus
    AddHandler CityIdEditor.AddNewItemClicked, AddressOf OnAddNewCity
    AddHandler CodeEditor.AddNewItemClicked, AddressOf OnAddNewCode
    AddHandler DepartmentIdEditor.AddNewItemClicked, AddressOf OnAddNewDepartment
    AddHandler DistrictEditor.AddNewItemClicked, AddressOf OnAddNewDistrict
    AddHandler GenderTypeEditor.AddNewItemClicked, AddressOf OnAddNewGenderType
    AddHandler LaborerEditor.AddNewItemClicked, AddressOf OnAddNewLaborer
    AddHandler LocationEditor.AddNewItemClicked, AddressOf OnAddNewLocation
    AddHandler MobilityTypeEditor.AddNewItemClicked, AddressOf OnAddNewMobilityType
    AddHandler PlanEditor.AddNewItemClicked, AddressOf OnAddNewPlan
    AddHandler PositionEditor.AddNewItemClicked, AddressOf OnAddNewPosition
    AddHandler ReferenceEditor.AddNewItemClicked, AddressOf OnAddNewReference
    AddHandler SupervisorEditor.AddNewItemClicked, AddressOf OnAddNewSupervisor
    AddHandler VeteranTypeEditor.AddNewItemClicked, AddressOf OnAddNewVeteranType
    AddHandler W4StatusEditor.AddNewItemClicked, AddressOf OnAddNewW4Status

  End Sub

  ''' <summary>
  ''' Each panel is made the SelectedPanel before its editors bind, so binding happens with that
  ''' panel shown; the visible panel therefore changes several times during one call.
  ''' </summary>
  Private Sub Databind(ByVal Sender As Object, ByVal e As EmployeeEventArgs)
    ' Nothing is bound while the form is hosted in the designer, where Employee and the panel
    ' manager are not set up for live data.
    If Not Me.DesignMode Then
      Dim p As Integer
      Dim mp As Common.ManagedPanel
      Dim ctrl As Control

      ' Rebind new employee data To screen
      For p = 0 To GetPanelManager().Panels.Count - 1

        ' Get the panel object
        mp = GetPanelManager().Panels(p)

        ' Set the panel as active
        GetPanelManager().SelectedPanel = mp

        ' Bind each editor control in the panel
        For Each ctrl In mp.Controls
          ' Only the direct children of each panel are checked, so an editor placed inside a
          ' nested container on a panel is not bound by this loop.
          If TypeOf (ctrl) Is IEditorControl Then
            Try
              ' An error from one editor is shown and the remaining editors still bind.
              CType(ctrl, IEditorControl).Databind(Employee)
            Catch ex As Exception
              ' One message box appears for each editor that fails, and each blocks until
              ' dismissed before the next editor binds.
              MessageBox.Show(ex.Message)
            End Try
          End If
        Next

      Next

      ' The caption's Tag is used as the format string with the employee's Name as {0}; a Tag of
      ' "Employee: {0}" and a Name of "A B" give "Employee: A B".
      xpCaption1.SetCaption(String.Format(xpCaption1.Tag, Employee.Name))

      ' Runs only after every panel's editors have been bound, so it works from the new employee's
      ' values.
      UpdateDependentControlVisibility()
      ' The loop leaves the last panel selected; this always returns to the general panel, though
      ' the nav items' Checked states are not changed here.
      GetPanelManager().SelectedPanel = GetGeneralPanel()
    End If
  End Sub

#End Region

#Region " Validating Employee "

  ''' <summary>
  ''' Any exception ends the copy and sets e.Cancel, leaving the fields already written on
  ''' Employee in place and the rest unchanged.
  ''' </summary>
  Private Sub ValidateEmployee(ByVal Sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
    ' A SelectedValue of Nothing converts to 0 and so takes the default below; a value that cannot
    ' convert to Integer throws and cancels the whole copy.
    Try
      ' get the combo box values from the employee data objects
      Dim CityID As Integer = GetCityIdEditor().SelectedValue
      Dim CodeID As Integer = GetCodeIdEditor().SelectedValue
      Dim DepartmentID As Integer = GetDepartmentIdEditor().SelectedValue
      Dim DistrictID As Integer = GetDistrictIdEditor().SelectedValue
      Dim GenderTypeID As Integer = GetGenderTypeEditor().SelectedValue
      Dim LaborerID As Integer = GetLaborerEditor().SelectedValue
      Dim LocationID As Integer = GetLocationEditor().SelectedValue
      Dim MobilityTypeID As Integer = GetMobilityTypeEditor().SelectedValue
      Dim PlanID As Integer = GetPlanEditor().SelectedValue
      Dim PositionID As Integer = GetPositionEditor().SelectedValue
      Dim ReferenceID As Integer = GetReferenceEditor().SelectedValue
      Dim StatusID As Integer = GetStatusEditor().SelectedValue
      Dim VeteranTypeID As Integer = GetVeteranTypeEditor().SelectedValue
      ' Supervisor and W4 status get no default below, so when nothing is chosen they are written
      ' as 0 or whatever non-positive value the combo returns.
      Dim SupervisorEmployeeID As Integer = GetSupervisorEditor().SelectedValue
      Dim W4StatusID As Integer = GetW4StatusEditor().SelectedValue

      ' special handling for combining three name fields into one name field
      Dim TheName As String = GetFirstNameEditor().Text
      ' The middle name is added only when it is neither empty nor a single space: first "A",
      ' middle "", last "C" gives "A C"; middle "B" gives "A B C".
      If GetMiddleNameEditor().Text.Length > 0 AndAlso GetMiddleNameEditor().Text <> " " Then
        TheName += " " + GetMiddleNameEditor().Text
      End If
      TheName += " " + GetLastNameEditor().Text

      ' Assign Unique Number if the field is empty
      Dim TheNumber As String = System.Guid.NewGuid().ToString
      If GetNumberEditor().Text.Length <= 0 Then
        GetNumberEditor().Text = TheNumber
      End If

      ' Assign default business object ID values e.g. if user did 
      ' not explicitly choose the combo box item
      If CityID <= 0 Then CityID = GetDefaultCityID()
      If CodeID <= 0 Then CodeID = GetDefaultCodeID()
      If DepartmentID <= 0 Then DepartmentID = GetDefaultDepartmentID()
      If DistrictID <= 0 Then DistrictID = GetDefaultDistrictID()
      If GenderTypeID <= 0 Then GenderTypeID = GetDefaultGenderTypeID()
      If LaborerID <= 0 Then LaborerID = GetDefaultLaborerID()
      If LocationID <= 0 Then LocationID = GetDefaultLocationID()
      If MobilityTypeID <= 0 Then MobilityTypeID = GetDefaultMobilityTypeID()
      If PlanID <= 0 Then PlanID = GetDefaultPlanID()
      If PositionID <= 0 Then PositionID = GetDefaultPositionID()
      If ReferenceID <= 0 Then ReferenceID = GetDefaultReferenceID()
      If StatusID <= 0 Then StatusID = GetDefaultStatusID()
      If VeteranTypeID <= 0 Then VeteranTypeID = GetDefaultVeteranTypeID()

      ' DoEvents processes pending window messages here, so other handlers may run between reading
      ' the editors above and writing Employee below.
      System.Windows.Forms.Application.DoEvents()

      ' put all TextBox data into the Employee object
      Employee.CityID = CityID
      Employee.CodeID = CodeID
      Employee.DepartmentID = DepartmentID
      Employee.DistrictID = DistrictID
      Employee.GenderTypeID = GenderTypeID
      Employee.LaborerID = LaborerID
      Employee.LocationID = LocationID
      Employee.MobilityTypeID = MobilityTypeID
      Employee.PlanID = PlanID
      Employee.PositionID = PositionID
      Employee.ReferenceID = ReferenceID
      Employee.StatusID = StatusID
      Employee.VeteranTypeID = VeteranTypeID
      Employee.SupervisorEmployeeID = SupervisorEmployeeID
      Employee.W4StatusID = W4StatusID

      Employee.Address1 = GetAddress1Editor().Text
      Employee.Address2 = GetAddress2Editor().Text
      Employee.Address3 = GetAddress3Editor().Text
      Employee.BirthDate = GetBirthDateEditor().Value
      ' CType to Integer rounds halves to the nearest even number, so a bonus of 7.5 becomes 8 and
      ' 6.5 becomes 6; Exemptions below is converted the same way.
      Employee.BonusPercent = CType(GetBonusPercentEditor().Value, Integer)
      Employee.CellPhone = GetCellPhoneEditor().Text
      Employee.Comments = GetCommentsEditor().Text
      ' The date stamp is written only while EmployeeID is zero or below; an employee with a
      ' positive ID keeps the stamp it already has.
      If Employee.EmployeeID <= 0 Then Employee.DateStamp = Now()
      Employee.Degrees = GetDegreesEditor().Text
      Employee.Email1 = GetEmail1Editor().Text
      Employee.Email2 = GetEmail2Editor().Text
      Employee.Exemptions = CType(GetExemptionsEditor().Value, Integer)
      Employee.FaxPhone = GetFaxPhoneEditor().Text
      Employee.FirstName = GetFirstNameEditor().Text
      Employee.HireDate = GetHireDateEditor().Value
      Employee.HomePhone = GetHomePhoneEditor().Text
      Employee.IsHourly = GetIsHourlyEditor().Checked
      Employee.IsRehirable = GetIsRehirableEditor().Checked
      Employee.Languages = GetLanguagesEditor().Text
      Employee.LastName = GetLastNameEditor().Text
      Employee.MiddleName = GetMiddleNameEditor().Text
      ' Name holds the combined string built above, while the first, middle and last names are
      ' also stored separately.
      Employee.Name = TheName
      ' Read after the possible GUID assignment, so an empty number reaches Employee as the new
      ' GUID.
      Employee.Number = GetNumberEditor().Text
      Employee.OfficePhone = GetOfficePhoneEditor().Text
      Employee.PositionDate = GetPositionDateEditor().Value
      Employee.ReviewDate = GetReviewDateEditor().Value
      Employee.Salary = CType(GetSalaryEditor().Value, Double)
      Employee.SeparationDate = GetSeparationDateEditor().Value
      Employee.TaxNumber = GetTaxNumberEditor().Text

      Employee.ZipCode = GetZipCodeEditor().Text

      System.Windows.Forms.Application.DoEvents()

    Catch ex As Exception
      ' The exception is not shown or rethrown; setting Cancel is the only sign of failure, and
      ' fields written before the throw stay on Employee.
      e.Cancel = True
    End Try
  End Sub

  ''' <summary>
  ''' Returns the first city's ID; if the list is empty or the query throws, the Catch swallows it
  ''' and the function ends without a Return, yielding 0, which ValidateEmployee then writes as the
  ''' city ID.
  ''' </summary>
  Private Function GetDefaultCityID() As Integer
    Dim db As Database.CityFacade = New Database.CityFacade()
    Try
      Return db.GetAllCities()(0).CityID

    Catch ex As Exception

    End Try
  End Function

  ''' <summary>
  ''' Same pattern as the city default: the first code's ID, or 0 when the list is empty or the call
  ''' fails.
  ''' </summary>
  Private Function GetDefaultCodeID() As Integer
    Dim db As Database.CodeFacade = New Database.CodeFacade()
    Try
      Return db.GetAllCodes()(0).CodeID

    Catch ex As Exception

    End Try
  End Function

  Private Function GetDefaultDepartmentID() As Integer
    Dim db As Database.DepartmentFacade = New Database.DepartmentFacade()
    Try
      Return db.GetAllDepartments()(0).DepartmentID

    Catch ex As Exception

    End Try
  End Function

  Private Function GetDefaultDistrictID() As Integer
    Dim db As Database.DistrictFacade = New Database.DistrictFacade()
    Try
      Return db.GetAllDistricts()(0).DistrictID

    Catch ex As Exception

    End Try
  End Function

  Private Function GetDefaultGenderTypeID() As Integer
    Dim db As Database.GenderTypeFacade = New Database.GenderTypeFacade()
    Try
      Return db.GetAllGenderTypes()(0).GenderTypeID

    Catch ex As Exception

    End Try
  End Function

  ''' <summary>
  ''' As with the others, the result depends on the order GetAllLaborers returns rows, since only
  ''' index 0 is used.
  ''' </summary>
  Private Function GetDefaultLaborerID() As Integer
    Dim db As Database.LaborerFacade = New Database.LaborerFacade()
    Try
      Return db.GetAllLaborers()(0).LaborerID

    Catch ex As Exception

    End Try
  End Function

  Private Function GetDefaultLocationID() As Integer
    Dim db As Database.LocationFacade = New Database.LocationFacade()
    Try
      Return db.GetAllLocations()(0).LocationID

    Catch ex As Exception

    End Try
  End Function

  Private Function GetDefaultMobilityTypeID() As Integer
    Dim db As Database.MobilityTypeFacade = New Database.MobilityTypeFacade()
    Try
      Return db.GetAllMobilityTypes()(0).MobilityTypeID

    Catch ex As Exception

    End Try
  End Function

  Private Function GetDefaultPlanID() As Integer
    Dim db As Database.PlanFacade = New Database.PlanFacade()
    Try
      Return db.GetAllPlans()(0).PlanID

    Catch ex As Exception

    End Try
  End Function

  Private Function GetDefaultPositionID() As Integer
    Dim db As Database.PositionFacade = New Database.PositionFacade()
    Try
      Return db.GetAllPositions()(0).PositionID

    Catch ex As Exception

    End Try
  End Function

  Private Function GetDefaultReferenceID() As Integer
    Dim db As Database.ReferenceFacade = New Database.ReferenceFacade()
    Try
      Return db.GetAllReferences()(0).ReferenceID

    Catch ex As Exception

    End Try
  End Function

  Private Function GetDefaultStatusID() As Integer
    Dim db As Database.StatusFacade = New Database.StatusFacade()
    Try
      Return db.GetAllStatuses()(0).StatusID

    Catch ex As Exception

    End Try
  End Function

  ''' <summary>
  ''' Returns 0 on an empty list or failure, like each default getter in this region.
  ''' </summary>
  Private Function GetDefaultVeteranTypeID() As Integer
    Dim db As Database.VeteranTypeFacade = New Database.VeteranTypeFacade()
    Try
      Return db.GetAllVeteranTypes()(0).VeteranTypeID

    Catch ex As Exception

    End Try
  End Function

#End Region

#Region " Panel Navigation "

  ''' <summary>
  ''' Checks its own item and unchecks the other eleven, then shows the matching panel; adding a nav
  ''' item means adding an unchecking line to each handler of this kind.
  ''' </summary>
  Private Sub ExecuteNavigateGeneralPanel(ByVal Sender As Object, ByVal e As EventArgs)
    ' Navigation
    GetGeneralNav().Checked = True
    GetAccrualNav().Checked = False
    GetAnnualNav().Checked = False
    GetDocumentNav().Checked = False
    GetGrantNav().Checked = False
    GetPhotoNav().Checked = False
    GetReviewNav().Checked = False
    GetTargetNav().Checked = False
    commentNav.Checked = False
    detailNav.Checked = False
    contactNav.Checked = False
    positionNav.Checked = False

    ' Panel
    GetPanelManager().SelectedPanel = GetGeneralPanel()
  End Sub

  ''' <summary>
  ''' Same pattern for the accrual item: only it stays checked, then the accrual panel is selected.
  ''' </summary>
  Private Sub ExecuteNavigateAccrualPanel(ByVal Sender As Object, ByVal e As EventArgs)
    ' Navigation
    GetAccrualNav().Checked = True
    GetGeneralNav().Checked = False
    GetAnnualNav().Checked = False
    GetDocumentNav().Checked = False
    GetGrantNav().Checked = False
    GetPhotoNav().Checked = False
    GetReviewNav().Checked = False
    GetTargetNav().Checked = False
    commentNav.Checked = False
    detailNav.Checked = False
    contactNav.Checked = False
    positionNav.Checked = False

    ' Panel
    GetPanelManager().SelectedPanel = GetAccrualPanel()
  End Sub

  ''' <summary>
  ''' Same pattern for the annual item and panel.
  ''' </summary>
  Private Sub ExecuteNavigateAnnualPanel(ByVal Sender As Object, ByVal e As EventArgs)
    ' Navigation
    GetAnnualNav().Checked = True
    GetGeneralNav().Checked = False
    GetAccrualNav().Checked = False
    GetDocumentNav().Checked = False
    GetGrantNav().Checked = False
    GetPhotoNav().Checked = False
    GetReviewNav().Checked = False
    GetTargetNav().Checked = False
    commentNav.Checked = False
    detailNav.Checked = False
    contactNav.Checked = False
    positionNav.Checked = False

    ' Panel
    GetPanelManager().SelectedPanel = GetAnnualPanel()
  End Sub

  ''' <summary>
  ''' Same pattern for the document item and panel.
  ''' </summary>
  Private Sub ExecuteNavigateDocumentPanel(ByVal Sender As Object, ByVal e As EventArgs)
    ' Navigation
    GetDocumentNav().Checked = True
    GetGeneralNav().Checked = False
    GetAccrualNav().Checked = False
    GetAnnualNav().Checked = False
    GetGrantNav().Checked = False
    GetPhotoNav().Checked = False
    GetReviewNav().Checked = False
    GetTargetNav().Checked = False
    commentNav.Checked = False
    detailNav.Checked = False
    contactNav.Checked = False
    positionNav.Checked = False

    ' Panel
    GetPanelManager().SelectedPanel = GetDocumentPanel()
  End Sub

#End Region

End Class
