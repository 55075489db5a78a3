' Shows one location in a tabbed view with three panels (general editors, departments and
' employees), switched by nav buttons. Handlers are attached only when the form loads, through
' InitializeTab. After that, InitializeView and LocationChanged rebind every editor to the current
' Location and reload both list panes filtered by its LocationID. On LocationValidating the editor
' values are copied back into Location, with company and country taken from the first database
' records when needed. Export, Print, Refresh, Delete and the clipboard commands override the base
' view and act on the same Location.
Imports System.ComponentModel
Imports framework_gui = Framework.Gui
Imports Framework.Gui
Imports Framework.Gui.Editors
Imports Common

Imports Framework.Reports

Partial Friend NotInheritable Class LocationDetailView
    Inherits Framework.Gui.LocationBaseView

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        ' Only Load is wired in the constructor; the location, tab and resize handlers are added
        ' by InitializeTab during Load, so events raised before then are not handled.
        AddHandler Me.Load, AddressOf OnLoad
    End Sub

    Private Sub OnLoad(ByVal sender As Object, ByVal e As System.EventArgs)
        LoadLayout()
        InitializeTab()
    End Sub

    Private Sub OnResized(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Keeps the panel manager 170 pixels narrower than the view; for example, a view 800 wide
        ' gives a panel manager 630 wide.
        Me.PanelManager1.Width = Me.Width - 170
    End Sub

    Private Sub LoadLayout()
    End Sub


    Public Overrides Sub InitializeView()
        ' Passing Nothing for both arguments works because OnLocationChanged reads neither and
        ' takes the location from Me.Location.
        Me.OnLocationChanged(Nothing, Nothing)
    End Sub

    Private Sub InitializeTab()
        AddHandler Me.LocationChanged, AddressOf OnLocationChanged
        AddHandler Me.LocationValidating, AddressOf OnLocationValidating
        AddHandler navGeneral.Click, AddressOf OnClickTabGeneral
        AddHandler Me.navDepartment.Click, AddressOf OnClickTabDepartment
        AddHandler Me.navEmployee.Click, AddressOf OnClickTabEmployee
        AddHandler Me.Resize, AddressOf OnResized

    End Sub


    Private Sub OnLocationChanged(ByVal sender As Object, ByVal e As Common.LocationEventArgs)
        ' Returns at design time, so the designer never binds editors or reloads list panes.
        If Me.DesignMode Then
            Return
        End If
        Dim p As framework_gui.IEditorControl
        Dim i As Integer
        Dim j As Integer
        Dim panel As Common.ManagedPanel
        Dim c As Control
        ' This walks only the direct children of each managed panel. Labels, separator lines and
        ' other controls that are not IEditorControl are skipped.
        For i = 0 To Me.PanelManager1.Panels.Count - 1
            panel = Me.PanelManager1.Panels.Item(i)
            For j = 0 To panel.Controls.Count - 1
                c = panel.Controls.Item(j)
                ' A failing bind is shown in a message box and the loop continues, so one bad
                ' editor does not stop the rest from binding.
                Try
                    p = TryCast(c, framework_gui.IEditorControl)
                    If p IsNot Nothing Then p.Databind(Me.Location)
                Catch ex As Exception
                    MessageBox.Show(ex.Message)
                End Try
            Next
        Next

        ' Both list panes are filtered by the same expression built from the current LocationID.
        ' For example, ID 7 gives "LocationID = 7".
        Me.DepartmentListPane1.Reload("LocationID = " & Me.Location.LocationID.ToString)
        Me.EmployeeListPane1.Reload("LocationID = " & Me.Location.LocationID.ToString)
    End Sub

    Private Sub OnLocationValidating(ByVal sender As Object, ByVal e As CancelEventArgs)
        Try
            ' The company is always the first one returned. The country comes from the editor
            ' unless its SelectedValue is zero or negative; for example, 0 falls back to
            ' CountryID().
            Dim com As Integer = CompanyID()
            Dim cnt As Integer = Me.LocationCountryIDEditor1.SelectedValue
            If cnt <= 0 Then
                cnt = CountryID()
            End If

            Me.Location.CompanyID = com
            Me.Location.CountryID = cnt

            Me.Location.Address1 = Me.LocationAddress1Editor1.Text
            Me.Location.Address2 = Me.LocationAddress2Editor1.Text
            Me.Location.Address3 = Me.LocationAddress3Editor1.Text
            Me.Location.FaxNumber = Me.LocationFaxNumberEditor1.Text

            Me.Location.Locality = Me.LocationLocalityEditor1.Text
            Me.Location.Name = Me.LocationNameEditor1.Text

            Me.Location.Phone1 = Me.LocationPhone1Editor1.Text
            Me.Location.Phone2 = Me.LocationPhone2Editor1.Text

            Me.Location.PostalCode = Me.LocationPostalCodeEditor1.Text
            Me.Location.ShortName = Me.LocationShortNameEditor1.Text
            Me.Location.Territory = Me.LocationTerritoryEditor1.Text

        Catch ex As Exception
            ' Any exception during the copy sets Cancel so the caller can refuse the change;
            ' properties assigned before the throw keep their new values.
            e.Cancel = True
        End Try

    End Sub


    ''' <summary>
    ''' The return value is only assigned if the lookup succeeds, so any exception, such as indexing
    ''' into no companies, leaves the Integer default 0.
    ''' </summary>
    Private Function CompanyID() As Integer
        Dim f As New Database.CompanyFacade
        Try
            CompanyID = f.GetAllCompanies()(0).CompanyID
        Catch ex As Exception
        End Try
    End Function

    ''' <summary>
    ''' Same as CompanyID: the first country's ID, or 0 when the lookup throws.
    ''' </summary>
    Private Function CountryID() As Integer
        Dim f As New Database.CountryFacade
        Try
            CountryID = f.GetAllCountries()(0).CountryID
        Catch ex As Exception
        End Try
    End Function


    ' Handlers
    Private Sub OnClickTabGeneral(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Each tab handler checks its own button and unchecks the other two, so one nav button
        ' stays checked to match the selected panel.
        Me.navGeneral.Checked = True
        Me.navDepartment.Checked = False
        Me.navEmployee.Checked = False
        Me.PanelManager1.SelectedPanel = Me.pnlGeneral
    End Sub

    Private Sub OnClickTabDepartment(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.navDepartment.Checked = True
        Me.navGeneral.Checked = False
        Me.navEmployee.Checked = False
        Me.PanelManager1.SelectedPanel = Me.pnlDepartment
    End Sub

    Private Sub OnClickTabEmployee(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.navEmployee.Checked = True
        Me.navGeneral.Checked = False
        Me.navDepartment.Checked = False
        Me.PanelManager1.SelectedPanel = Me.pnlEmployee
    End Sub


    Public Overrides Sub Export()
        Try
            Dim op As New ReportDocument
            ' Export and Print both build the report from the location's ToString text; Export
            ' then calls Normalize and Print sends it to PrintReport.
            op.SetSource(Me.Location.ToString)
            op.Normalize()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Public Overrides Sub Print()
        Try
            Dim op As New ReportDocument
            op.SetSource(Me.Location.ToString)
            op.PrintReport()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Public Overrides Sub Refresh()
        ' Wraps the current location in LocationEventArgs inside ChangeEventArgs and raises
        ' NotifyChange with this view as sender.
        Me.NotifyChange(Me, New framework_gui.ChangeEventArgs(New Common.LocationEventArgs(Me.Location)))
    End Sub

    Public Overrides Sub Delete()
        Try
            ' Errors from the base delete are shown to the user and not passed to the caller.
            MyBase.Delete()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Public Overrides Sub Cut()
        Try
            ' If the active control does not implement IEditControl the cast throws, and with no
            ' active control the call fails; either way the Catch ends the command without a
            ' message.
            Dim control = CType(Me.ActiveControl, Common.IEditControl)
            control.Cut()
        Catch ex As Exception
        End Try
    End Sub
    Public Overrides Sub Copy()
        Try
            ' Same cast-and-call pattern as Cut.
            Dim control = CType(Me.ActiveControl, Common.IEditControl)
            control.Copy()
        Catch ex As Exception
        End Try

    End Sub

    Public Overrides Sub Paste()
        Try
            ' Same cast-and-call pattern as Cut.
            Dim control = CType(Me.ActiveControl, Common.IEditControl)
            control.Paste()
        Catch ex As Exception
        End Try

    End Sub

    Private Sub LocationCountryIDEditor1_AddNewItemClicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles LocationCountryIDEditor1.AddNewItemClicked
        ' Shows a wait cursor while the modal CountryForm is open, then rebinds the country editor
        ' to the location after the dialog closes.
        Me.Cursor = Cursors.WaitCursor
        Try
            Dim frm As New CountryForm
            frm.ShowDialog()
            frm.Dispose()
            Me.LocationCountryIDEditor1.DataBind(Me.Location)
        Catch ex As Exception
        End Try
        ' The cursor reset sits after the Try block, so it runs even when the dialog or the rebind
        ' throws.
        Me.Cursor = Cursors.Default
    End Sub
End Class
