' Shows and edits one succession record. On Load it wires its handlers; whenever the record
' changes, every editor control on each managed panel is bound to it, and the risk and probability
' sliders are set directly. On validation, the four combo selections, the eligibility date and the
' slider values are copied back into the record, with a database default for any combo left empty.
' Print and Export render the record as text, and Cut, Copy and Paste are handed to the focused
' control. Each combo's "add new" action opens an entry dialog and then rebinds that combo.
#Region " Imports "

Imports System.Drawing.Printing
Imports System.Text
Imports Common
Imports Framework.Gui


#End Region

Friend NotInheritable Class SuccessionDetailView

#Region " Properties "

#End Region

#Region " Methods "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' Handlers are attached here rather than in the constructor, so change, validation, slider and
    ''' resize events reach this form only after it has loaded.
    ''' </summary>
    Private Sub Succession_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        InitializeForm()

    End Sub

    ''' <summary>
    ''' Keeps the panel manager 170 pixels narrower than the form; for example, an 800-wide form
    ''' gives a 630-wide panel manager.
    ''' </summary>
    Private Sub Succession_Resize(ByVal sender As Object, ByVal e As System.EventArgs)

        PanelManager1.Width = Me.Width - 170

    End Sub

#End Region

#Region "Base Methods"

    ''' <summary>
    ''' Calls the change handler directly to rebind the current record; the handler reads neither
    ''' argument, so passing Nothing is harmless.
    ''' </summary>
    Public Overrides Sub InitializeView()
        OnSuccessionChanged(Nothing, Nothing)
    End Sub

#End Region

#Region " Event Handlers"

    Private Sub InitializeForm()

        AddHandler SuccessionChanged, AddressOf OnSuccessionChanged
        AddHandler SuccessionValidating, AddressOf OnSuccessionValidating

        AddHandler navGeneral.Click, AddressOf navGeneral_Click

        AddHandler slideRisk.ValueChanged, AddressOf TrackbarValueChanged
        AddHandler slideProbability.ValueChanged, AddressOf TrackbarValueChanged
        AddHandler Me.Resize, AddressOf Succession_Resize

    End Sub

    Private Sub OnSuccessionChanged(ByVal sender As Object, ByVal e As Common.SuccessionEventArgs)
        ' Skips all binding while the form is open in the designer.
        If DesignMode Then Return

        For x As Integer = 0 To PanelManager1.Panels.Count - 1
            Dim mpPanel As ManagedPanel = DirectCast(PanelManager1.Panels(x), ManagedPanel)
            For c As Integer = 0 To mpPanel.Controls.Count - 1
                Dim ctlBase As Control = mpPanel.Controls.Item(c)
                Try
                    ' Every child of each managed panel is offered the record. Children that are
                    ' not IEditorControl, such as the two sliders, are skipped, so the sliders
                    ' are set by hand below.
                    Dim editor As IEditorControl = TryCast(ctlBase, IEditorControl)
                    If editor IsNot Nothing Then editor.Databind(Succession)
                Catch ex As Exception
                    ' A bind failure shows its message, and the loop carries on with the next
                    ' control, so one bad editor does not stop the rest.
                    MessageBox.Show(ex.Message)
                End Try
            Next
        Next

        ' The sliders are set after the loop; assigning Value can raise ValueChanged, which
        ' refreshes their captions through TrackbarValueChanged.
        slideRisk.Value = Succession.Risk
        slideProbability.Value = Succession.Probability

    End Sub


    ''' <summary>
    ''' Copies control values into the record before it is saved; the steps run in order, so a
    ''' failure part way leaves the earlier fields already updated.
    ''' </summary>
    Private Sub OnSuccessionValidating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)

        Try
            Dim iDepartmentID As Integer = CType(SuccessionDepartmentIDEditor1, Common.XPComboLabel).SelectedValue
            Dim iEmployeeID As Integer = CType(SuccessionEmployeeIDEditor1, Common.XPComboLabel).SelectedValue
            Dim iLocationID As Integer = CType(SuccessionLocationIDEditor1, Common.XPComboLabel).SelectedValue
            Dim iPositionID As Integer = CType(SuccessionPositionIDEditor1, Common.XPComboLabel).SelectedValue

            ' A selection of zero or less counts as none and falls back to the first row in the
            ' database; if that lookup also fails, the ID stays 0.
            If (iDepartmentID <= 0) Then iDepartmentID = GetDepartmentID()
            If (iEmployeeID <= 0) Then iEmployeeID = GetEmployeeID()
            If (iLocationID <= 0) Then iLocationID = GetLocationID()
            If (iPositionID <= 0) Then iPositionID = GetPositionID()

            Succession.DepartmentID = iDepartmentID
            Succession.EmployeeID = iEmployeeID
            Succession.LocationID = iLocationID
            Succession.PositionID = iPositionID


            ' Only a record without a positive ID gets a fresh timestamp, so editing an existing
            ' record keeps its original stamp.
            If Succession.SuccessionID <= 0 Then
                Succession.DateStamp = Now()
            End If
            Succession.EligibilityDate = SuccessionEligibilityDateEditor1.Value
            Succession.Probability = slideProbability.Value
            Succession.Risk = slideRisk.Value

        Catch ex As Exception
            ' Any failure, such as an editor that is not an XPComboLabel or a selected value that
            ' cannot become an Integer, cancels validation.
            e.Cancel = True
        End Try

    End Sub

    ''' <summary>
    ''' Picks the first department as a default. An empty list or any database error is swallowed
    ''' and leaves the Integer at its default of 0.
    ''' </summary>
    Private Function GetDepartmentID() As Integer
        Dim iDepartmentID As Integer
        Dim dDepartmentFacade As New Database.DepartmentFacade

        Try
            iDepartmentID = dDepartmentFacade.GetAllDepartments()(0).DepartmentID

        Catch ex As Exception
        End Try
        Return iDepartmentID
    End Function

    ''' <summary>
    ''' Same fallback pattern for employees: the first employee's ID, or 0 when none can be read.
    ''' </summary>
    Private Function GetEmployeeID() As Integer
        Dim iEmployeeID As Integer
        Dim oEmployeeFacade As New Database.EmployeeFacade

        Try
            iEmployeeID = oEmployeeFacade.GetAllEmployees()(0).EmployeeID
        Catch ex As Exception
        End Try
        Return iEmployeeID
    End Function

    ''' <summary>
    ''' Same fallback pattern for locations: the first location's ID, or 0 when none can be read.
    ''' </summary>
    Private Function GetLocationID() As Integer
        Dim iLocationID As Integer
        Dim oLocationFacade As New Database.LocationFacade

        Try
            iLocationID = oLocationFacade.GetAllLocations()(0).LocationID
        Catch ex As Exception
        End Try
        Return iLocationID
    End Function

    ''' <summary>
    ''' Same fallback pattern for positions: the first position's ID, or 0 when none can be read.
    ''' </summary>
    Private Function GetPositionID() As Integer
        Dim iPositionID As Integer
        Dim oPositionFacade As New Database.PositionFacade

        Try
            iPositionID = oPositionFacade.GetAllPositions()(0).PositionID
        Catch ex As Exception
        End Try
        Return iPositionID
    End Function

    ''' <summary>
    ''' Only this navigation button is wired; it marks itself checked and brings the general panel
    ''' to the front.
    ''' </summary>
    Private Sub navGeneral_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        navGeneral.Checked = True
        PanelManager1.SelectedPanel = pnlGeneral
    End Sub

#End Region

#Region " Public Methods"

    ''' <summary>
    ''' Prints the text from RtfOutput in 10-point Tahoma; any error is shown in a message box.
    ''' </summary>
    Public Overrides Sub Print()
        Try
            Dim printDocument As New TextPrintDocument(RtfOutput())

            printDocument.PrintFont = New Font("Tahoma", 10)
            printDocument.Print()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Builds four labelled lines, each ending in a newline, then a bare "Comments" heading. It
    ''' returns an empty string when there is no record, and returns whatever was already appended
    ''' if a later step throws.
    ''' </summary>
    Private Function RtfOutput() As String
        If Succession Is Nothing Then Return String.Empty
        Dim RtfReport As New StringBuilder

        Try
            RtfReport.Append("Date Stamp: " & Succession.DateStamp.ToString & System.Environment.NewLine)
            RtfReport.Append("Eligibility Date: " & Succession.EligibilityDate.ToString & System.Environment.NewLine)
            RtfReport.Append("Probability of Success: " & Succession.Probability.ToString & System.Environment.NewLine)
            RtfReport.Append("Risk: " & Succession.Risk.ToString & System.Environment.NewLine)

            RtfReport.Append("Comments")

        Catch ex As Exception
        End Try
        Return (RtfReport.ToString)
    End Function

    ''' <summary>
    ''' Turns the slider value into a fraction for its caption. Values up to 100 are divided by 100,
    ''' so 45 gives 0.45; larger values first drop 100, so 150 gives 0.5. Tag must hold a format
    ''' string whose {0} takes that fraction; any error leaves the caption unchanged.
    ''' </summary>
    Private Sub TrackbarValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            Dim SliderBase As DevComponents.DotNetBar.Controls.Slider = DirectCast(sender, DevComponents.DotNetBar.Controls.Slider)
            Dim dFormattedValue As Single = SliderBase.Value

            If dFormattedValue <= 100 Then
                dFormattedValue = dFormattedValue / 100
            Else
                dFormattedValue = (dFormattedValue - 100) / 100
            End If

            SliderBase.Text = String.Format(CStr(SliderBase.Tag), dFormattedValue)

        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Feeds the record's ToString text to a ReportDocument and normalizes it; nothing else is done
    ''' with the document here.
    ''' </summary>
    Public Overrides Sub Export()

        Try
            Dim oExportDialog As New ReportDocument

            oExportDialog.SetSource(Succession.ToString)
            oExportDialog.Normalize()

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    Public Overrides Sub Refresh()
        ' Raises a change notification that carries the current record wrapped in
        ' SuccessionEventArgs.
        NotifyChange(Me, New ChangeEventArgs(New Common.SuccessionEventArgs(Succession)))
    End Sub

    Public Overrides Sub Delete()
        Try
            ' Deletion is left to the base class; this override only turns its errors into a
            ' message box.
            MyBase.Delete()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    Public Overrides Sub Cut()
        Try
            ' If the focused control does not implement IEditControl, DirectCast throws and the
            ' command silently does nothing; Copy and Paste below behave the same way.
            DirectCast(Me.ActiveControl, IEditControl).Cut()
        Catch ex As Exception
        End Try
    End Sub

    Public Overrides Sub Copy()
        Try
            DirectCast(Me.ActiveControl, IEditControl).Copy()
        Catch ex As Exception
        End Try
    End Sub

    Public Overrides Sub Paste()
        Try
            DirectCast(Me.ActiveControl, IEditControl).Paste()
        Catch ex As Exception
        End Try
    End Sub

#End Region

    Private Sub SuccessionDepartmentID1_AddNewItemClicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles SuccessionDepartmentIDEditor1.AddNewItemClicked

        ' The wait cursor covers the modal dialog. It is reset after the Try block, so it is
        ' restored even when the dialog or the rebind fails.
        Cursor = Cursors.WaitCursor

        Try
            Dim frmDepartment As New DepartmentForm
            frmDepartment.ShowDialog()
            ' The dialog is disposed once it closes; the rebind then reloads the combo, so a newly
            ' added department can be chosen.
            frmDepartment.Dispose()

            SuccessionDepartmentIDEditor1.DataBind(Succession)

        Catch ex As Exception
        End Try

        Cursor = Cursors.Default
    End Sub

    Private Sub SuccessionEmployeeID1_AddNewItemClicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles SuccessionEmployeeIDEditor1.AddNewItemClicked

        ' Same flow as the department handler, for employees: modal entry dialog, dispose, then
        ' rebind the employee combo.
        Cursor = Cursors.WaitCursor

        Try
            Dim frmEmployee As New EmployeeForm
            frmEmployee.ShowDialog()
            frmEmployee.Dispose()

            SuccessionEmployeeIDEditor1.DataBind(Succession)

        Catch ex As Exception
        End Try

        Cursor = Cursors.Default
    End Sub

    Private Sub SuccessionLocationID1_AddNewItemClicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles SuccessionLocationIDEditor1.AddNewItemClicked

        ' Same flow as the department handler, for locations.
        Cursor = Cursors.WaitCursor

        Try
            Dim frmLocation As New LocationForm
            frmLocation.ShowDialog()
            frmLocation.Dispose()

            SuccessionLocationIDEditor1.DataBind(Succession)
        Catch ex As Exception
        End Try

        Cursor = Cursors.Default
    End Sub

    Private Sub SuccessionPositionID1_AddNewItemClicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles SuccessionPositionIDEditor1.AddNewItemClicked

        ' Same flow as the department handler, for positions.
        Cursor = Cursors.WaitCursor

        Try

            Dim frmPositions As New PositionForm
            frmPositions.ShowDialog()
            frmPositions.Dispose()

            SuccessionPositionIDEditor1.DataBind(Succession)

        Catch ex As Exception
        End Try

        Cursor = Cursors.Default

    End Sub
End Class
