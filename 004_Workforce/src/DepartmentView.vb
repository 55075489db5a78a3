' A department detail screen. After Load, a department change binds every editor control on each
' managed panel to the current Department and reloads the application and employee list panes,
' filtered by its ID. Validating copies the location, description and name editors back into the
' Department, and falls back to the first stored location when none is chosen. Four nav buttons
' act as a radio group that picks one panel. Export, Print, Delete and the clipboard commands wrap
' their work, so a failure either shows a message or is ignored.
Imports Framework.Gui

Partial Friend NotInheritable Class DepartmentView
    Inherits DepartmentBaseView

    Public Sub New()
        InitializeComponent()
        ' Handlers for department changes, validation, navigation and resizing are only attached
        ' once Load runs, in LoadEvents.
        AddHandler Me.Load, AddressOf DepartmentDetailsView_Load
    End Sub

    Private Sub DepartmentDetailsView_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)
        LoadLayout()
        LoadEvents()
    End Sub

    Private Sub OnResized(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Keeps the panel manager 170 pixels narrower than the view, so a 900-pixel-wide view
        ' gives a 730-pixel panel manager.
        Me.PanelManager1.Width = Me.Width - 170
    End Sub

    Private Sub LoadLayout()
    End Sub
    Public Overrides Sub InitializeView()
        ' Calls the change handler directly with a null sender and null arguments. The handler
        ' reads Me.Department rather than e, so the nulls are never dereferenced.
        DepartmentDetailsView_DepartmentChanged(Nothing, Nothing)

    End Sub

    Private Sub LoadEvents()
        AddHandler Me.DepartmentChanged, AddressOf DepartmentDetailsView_DepartmentChanged
        AddHandler Me.DepartmentValidating, AddressOf DepartmentDetailsView_Validating
        AddHandler navGeneral.Click, AddressOf NavGeneralOnClick
        AddHandler navApplication.Click, AddressOf NavApplicationOnClick
        AddHandler navEmployee.Click, AddressOf NavEmployeeOnClick
        AddHandler navPlan.Click, AddressOf NavPlanOnClick
        AddHandler Me.Resize, AddressOf OnResized
    End Sub

    Private Sub DepartmentDetailsView_DepartmentChanged(ByVal sender As System.Object, ByVal e As Common.DepartmentEventArgs)

        ' In the designer there is no Department to bind, so binding and reloading are skipped.
        If DesignMode Then
            Exit Sub
        Else

            Dim i As Integer
            For i = 0 To PanelManager1.Panels.Count - 1
                Dim oPanel As Common.ManagedPanel
                oPanel = PanelManager1.Panels(i)
                Dim j As Integer
                For j = 0 To oPanel.Controls.Count - 1
                    Dim ctl As System.Windows.Forms.Control = oPanel.Controls(j)
                    Try
                        ' Controls that are not IEditorControl are skipped.
                        Dim editor As Framework.Gui.IEditorControl = TryCast(ctl, Framework.Gui.IEditorControl)
                        If editor IsNot Nothing Then editor.Databind(Me.Department)
                    Catch ex As Exception
                        ' A failure on one control is shown, and the loop then goes on with the
                        ' remaining controls and panels.
                        MessageBox.Show(ex.Message)

                    End Try
                Next
            Next

            ' The filter text is "DepartmentID=" followed by the ID, for example "DepartmentID=7"
            ' for department 7.
            ApplicationListPane1.Reload("DepartmentID=" & Department.DepartmentID.ToString)
            EmployeeListPane1.Reload("DepartmentID=" & Department.DepartmentID.ToString)
        End If

    End Sub


    Private Sub DepartmentDetailsView_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        Try

            ' SelectedValue is converted to Integer. A value that cannot be converted throws, and
            ' the Catch cancels validation.
            Dim lid As Integer = Me.DepartmentLocationIDEditor1.SelectedValue

            ' A location ID of zero or below means none was picked, so the first stored location
            ' is used instead.
            If lid <= 0 Then lid = GetDefaultLocationID()

            Department.LocationID = lid
            Department.Description = DepartmentDescriptionEditor1.Text
            Department.Name = DepartmentNameEditor1.Text
        Catch ex As Exception
            ' Cancelling keeps the form in the validating state when any assignment fails.
            e.Cancel = True

        End Try

    End Sub

    Private Function GetDefaultLocationID() As Integer
        Dim lf As New Database.LocationFacade
        Try
            ' If the lookup throws, for example when there are no locations, the error is
            ' swallowed and the function returns the Integer default of 0.
            Return lf.GetAllLocations()(0).LocationID
        Catch ex As Exception

        End Try


    End Function

    ''' <summary>
    ''' Checks only the clicked button and shows its panel. The other three nav handlers follow the
    ''' same pattern for their own panels.
    ''' </summary>
    Private Sub NavGeneralOnClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        navGeneral.Checked = True
        navApplication.Checked = False
        navEmployee.Checked = False
        navPlan.Checked = False
        Me.PanelManager1.SelectedPanel = pnlGeneral
    End Sub

    Private Sub NavApplicationOnClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        navApplication.Checked = True
        navGeneral.Checked = False
        navEmployee.Checked = False
        navPlan.Checked = False
        Me.PanelManager1.SelectedPanel = pnlApplication
    End Sub

    Private Sub NavEmployeeOnClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        navEmployee.Checked = True
        navGeneral.Checked = False
        navApplication.Checked = False
        navPlan.Checked = False
        Me.PanelManager1.SelectedPanel = pnlEmployee
    End Sub

    Private Sub NavPlanOnClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        navPlan.Checked = True
        navGeneral.Checked = False
        navApplication.Checked = False
        navEmployee.Checked = False
        Me.PanelManager1.SelectedPanel = pnlPlan
    End Sub

    Public Overrides Sub Export()
        Try

            ' Builds a report from Department.ToString and normalizes it. Print below builds the
            ' same report but prints it instead.
            Dim w As New ReportDocument
            w.SetSource(Department.ToString)
            w.Normalize()
        Catch ex As Exception
            MessageBox.Show(ex.Message)

        End Try


    End Sub

    Public Overrides Sub Print()
        Try

            Dim w As New ReportDocument
            w.SetSource(Department.ToString)
            w.PrintReport()
        Catch ex As Exception
            MessageBox.Show(ex.Message)

        End Try


    End Sub

    Public Overrides Sub Refresh()
        ' Raises a change notification that wraps the current Department, rather than reloading
        ' any data here.
        NotifyChange(Me, New ChangeEventArgs(New Common.DepartmentEventArgs(Department)))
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
            ' If the active control does not implement IEditControl, the cast throws and the
            ' command silently does nothing, as do Copy and Paste.
            CType(Me.ActiveControl, Common.IEditControl).Cut()
        Catch
        End Try
    End Sub

    Public Overrides Sub Copy()
        Try
            CType(Me.ActiveControl, Common.IEditControl).Copy()
        Catch
        End Try
    End Sub

    Public Overrides Sub Paste()
        Try
            CType(Me.ActiveControl, Common.IEditControl).Paste()
        Catch
        End Try
    End Sub

    Private Sub GetNewLocation(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DepartmentLocationIDEditor1.AddNewItemClicked
        ' The cursor is reset after the Try, so it returns to the default even when the dialog
        ' throws.
        Me.Cursor = Cursors.WaitCursor

        Try
            Dim f As New LocationForm
            f.ShowDialog()
            f.Dispose()

            ' Rebinds the location editor after the dialog closes, so it reflects whatever the
            ' dialog changed.
            Me.DepartmentLocationIDEditor1.DataBind(Me.Department)
        Catch ex As Exception

        End Try
        Me.Cursor = Cursors.Default

    End Sub

End Class
