' Provides the editor view for one district: after the form loads it wires the district events,
' four navigation buttons and resizing. A district change binds every editor control on each
' managed panel to the district and reloads the applicant, company and employee lists filtered by
' its ID. Validation copies the editor values back into the district, using the first country when
' none is chosen. The print, export, delete and clipboard commands override the base view and
' either show or swallow exceptions.
Imports System.ComponentModel
Imports Database
Imports Common
Imports Framework.Gui

Partial Class DistrictView
    Inherits DistrictBaseView

    Public Sub New()

        InitializeComponent()
        ' The other handlers are attached only inside the Load handler, so events raised before
        ' the form loads are not handled here.
        AddHandler Me.Load, AddressOf District_Load

    End Sub

    Private Sub District_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)
        SetupResources()
        SetupEventHandlers()

    End Sub

    Private Sub PanelManager1_Resize(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Keeps the panel manager 170 pixels narrower than the view; for example, a 900-wide view
        ' gives a 730-wide panel manager.
        PanelManager1.Width = Me.Width - 170

    End Sub

#Region " Setup  "

    Private Sub SetupResources()

    End Sub

    Public Overrides Sub InitializeView()
        ' Runs the change handler with no sender or arguments, so the same binding and list
        ' reloads apply to the current District.
        DistrictView_DistrictChanged(Nothing, Nothing)
    End Sub

    Private Sub SetupEventHandlers()
        AddHandler DistrictChanged, AddressOf DistrictView_DistrictChanged
        AddHandler DistrictValidating, AddressOf DistrictView_DistrictValidating

        AddHandler navGeneral.Click, AddressOf navGeneral_Clicked
        AddHandler navApplicant.Click, AddressOf navApplicant_Clicked
        AddHandler navCompany.Click, AddressOf navCompany_Clicked
        AddHandler navEmployee.Click, AddressOf navEmployee_Clicked

        AddHandler Me.Resize, AddressOf PanelManager1_Resize

    End Sub

#End Region


#Region " National Events "
    Private Sub DistrictView_DistrictChanged(ByVal sender As Object, ByVal e As Common.DistrictEventArgs)
        ' Stops the designer from binding controls and reloading lists against a district at
        ' design time.
        If DesignMode Then Exit Sub

        Dim mpnContent As ManagedPanel
        For i As Integer = 0 To Me.PanelManager1.Panels.Count - 1
            mpnContent = Me.PanelManager1.Panels(i)
            For j As Integer = 0 To mpnContent.Controls.Count - 1
                ' Controls that are not IEditorControl are passed over, so only
                ' editor controls get bound to the district.
                Dim ctl As Control = mpnContent.Controls(j)
                Try
                    Dim editor As Framework.Gui.IEditorControl = TryCast(ctl, Framework.Gui.IEditorControl)
                    ' A failure while binding one control only shows its message, and the loops go
                    ' on to the remaining controls and panels.
                    If editor IsNot Nothing Then editor.Databind(District)
                Catch ex As Exception
                    MessageBox.Show(ex.Message)

                End Try
            Next
        Next


        ' The filter is the key directly followed by the ID's digits, so a district ID of 12
        ' appends "12" to the key.
        Me.ApplicantListPane1.Reload(DistrictEditorFilter.DistrictIDFilterKey & District.DistrictID.ToString)
        Me.CompanyListPane1.Reload(DistrictEditorFilter.DistrictIDFilterKey & District.DistrictID.ToString)
        Me.EmployeeListPane1.Reload(DistrictEditorFilter.DistrictIDFilterKey & District.DistrictID.ToString)

    End Sub

    Private Sub DistrictView_DistrictValidating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)

        Try
            ' SelectedValue is converted to Integer here, so a value that cannot convert lands in
            ' the Catch and cancels validation.
            Dim countryID As Integer = Me.DistrictCountryIDEditor1.SelectedValue

            ' Any zero or negative selection is replaced by the first country from the facade.
            If countryID <= 0 Then countryID = GetFirstCountry()

            District.CountryID = countryID
            District.Name = Me.DistrictNameEditor1.Text
            District.ShortName = Me.DistrictShortNameEditor1.Text
        Catch ex As Exception
            ' Cancels validation on any failure, and assignments made before the failing step stay
            ' on the district; for example, CountryID may already be set when Name fails.
            e.Cancel = True

        End Try
    End Sub

    Private Function GetFirstCountry() As Integer

        Dim countryID As Integer
        Dim facade As New CountryFacade
        Try
            ' If the call throws or returns an empty list, the error is ignored and countryID
            ' keeps its default of 0, which the caller then assigns.
            countryID = facade.GetAllCountries.Item(0).CountryID
        Catch ex As Exception

        End Try


        Return countryID
    End Function

    ''' <summary>
    ''' Each navigation handler checks only its own button, clears the other three and shows the
    ''' matching panel.
    ''' </summary>
    Private Sub navGeneral_Clicked(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.navGeneral.Checked = True
        Me.navApplicant.Checked = False
        Me.navCompany.Checked = False
        Me.navEmployee.Checked = False
        Me.PanelManager1.SelectedPanel = Me.pnlGeneral
    End Sub

    Private Sub navApplicant_Clicked(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.navApplicant.Checked = True
        Me.navGeneral.Checked = False
        Me.navCompany.Checked = False
        Me.navEmployee.Checked = False
        Me.PanelManager1.SelectedPanel = Me.pnlApplicant
    End Sub
    Private Sub navCompany_Clicked(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.navCompany.Checked = True
        Me.navGeneral.Checked = False
        Me.navApplicant.Checked = False
        Me.navEmployee.Checked = False
        Me.PanelManager1.SelectedPanel = Me.pnlCompany
    End Sub

    Private Sub navEmployee_Clicked(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.navEmployee.Checked = True
        Me.navGeneral.Checked = False
        Me.navApplicant.Checked = False
        Me.navCompany.Checked = False
        Me.PanelManager1.SelectedPanel = Me.pnlEmployee
    End Sub

#End Region

#Region " Publishing and Printing Events "

    Public Overrides Sub Export()
        Try
            Dim eb As New ReportDocument
            ' The report source is the text that the district's ToString returns.
            eb.SetSource(District.ToString)
            eb.Normalize()
        Catch ex As Exception
            MessageBox.Show(ex.Message)

        End Try
    End Sub

    Public Overrides Sub Print()
        Try
            Dim eb As New ReportDocument
            eb.SetSource(District.ToString)
            eb.PrintReport()
        Catch ex As Exception
            MessageBox.Show(ex.Message)

        End Try
    End Sub

    Public Overrides Sub Refresh()
        ' Raises a change notification that wraps the current district instead of repainting the
        ' control.
        NotifyChange(Me, New Framework.Gui.ChangeEventArgs(New Common.DistrictEventArgs(District)))

    End Sub

    Public Overrides Sub Delete()
        Try
            MyBase.Delete()
        Catch ex As Exception
            MessageBox.Show(ex.Message)

        End Try
    End Sub

#End Region

#Region "Edit Events"
    Public Overrides Sub Cut()
        Try
            ' If the active control is not an IEditControl, the cast throws, the error is ignored
            ' and the command does nothing.
            CType(Me.ActiveControl, IEditControl).Cut()
        Catch ex As Exception

        End Try
    End Sub
    Public Overrides Sub Copy()
        Try
            CType(Me.ActiveControl, IEditControl).Copy()
        Catch ex As Exception

        End Try
    End Sub
    Public Overrides Sub Paste()
        Try
            CType(Me.ActiveControl, IEditControl).Paste()
        Catch ex As Exception

        End Try
    End Sub


#End Region


    Private Sub DistrictCountryIDEditor1_AddNewItemClicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles DistrictCountryIDEditor1.AddNewItemClicked
        ' All errors are caught inside the Try, so the cursor reset after it always runs.
        Me.Cursor = Cursors.WaitCursor
        Try
            Dim frm As New CountryForm
            frm.ShowDialog()
            frm.Dispose()
            ' Rebinds the country editor to the district after the country dialog closes and is
            ' disposed.
            Me.DistrictCountryIDEditor1.DataBind(District)
        Catch ex As Exception

        End Try

        Me.Cursor = Cursors.Default
    End Sub

End Class
