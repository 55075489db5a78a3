' Shows and edits one city record. On Load it binds every editor control on all managed panels to
' the current City and reloads the company and employee lists filtered by that city's CityID. It
' then wires up navigation, validation and resize handlers. The navigation buttons switch the
' visible panel and leave only the clicked button checked. Toolbar and edit commands act on the
' City or on the active control, and they either show exception messages or ignore failures.
Imports Framework.Library
Imports Framework.Gui
Imports Microsoft.Office.Interop
Imports Common

Partial NotInheritable Class CityDetailView

    Public Sub New()
        InitializeComponent()
        ' Binding and the other handlers wait until Load, so CityChanged and Resize are not
        ' handled before the form has loaded.
        AddHandler Me.Load, AddressOf MyBase_Load
    End Sub

#Region " Events "
    Private Sub MyBase_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)
        BindFields()
        AttachEvents()
    End Sub
    Private Sub MyBase_Resize(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The panel manager follows the form width minus 170; a form 800 wide gives a panel
        ' manager 630 wide.
        PanelManager1.Width = Me.Width - 170
    End Sub
#End Region

#Region " Methods "
    Private Sub BindFields()
    End Sub

    '** Initializes the view using the bind method - for initial start
    Public Overrides Sub InitializeView()
        ' Passing Nothing for both arguments works because BindCity reads Me.City rather than its
        ' event arguments.
        BindCity(Nothing, Nothing)
    End Sub

    '** Attach the necessary events here
    Private Sub AttachEvents()
        AddHandler Me.CityChanged, AddressOf BindCity
        AddHandler Me.CityValidating, AddressOf ValidateCity

        AddHandler navGeneral.Click, AddressOf GeneralClicked
        AddHandler navCompany.Click, AddressOf CompanyClicked
        AddHandler navEmployee.Click, AddressOf EmployeeClicked

        AddHandler Me.Resize, AddressOf MyBase_Resize
    End Sub

    Private Sub BindCity(ByVal sender As Object, ByVal e As Common.CityEventArgs)
        If Me.DesignMode Then Return

        For p As Integer = 0 To Me.PanelManager1.Panels.Count - 1
            Dim panel As ManagedPanel = Me.PanelManager1.Panels.Item(p)
            For i As Integer = 0 To panel.Controls.Count - 1
                Dim control As Control = panel.Controls.Item(i)
                ' The Try wraps each control separately, so a control that fails to bind shows its
                ' message and binding carries on with the rest.
                Try
                    ' Only controls that implement IEditorControl are bound; any other control is
                    ' skipped.
                    Dim editor As IEditorControl = TryCast(control, IEditorControl)
                    If editor IsNot Nothing Then editor.Databind(Me.City)
                Catch ex As Exception
                    MessageBox.Show(ex.Message)
                End Try
            Next
        Next

        ' The filter text is built from the id, so CityID 42 gives "CityID=42" for both list
        ' panes.
        Me.CompanyListPane1.Reload("CityID=" & Me.City.CityID.ToString)
        Me.EmployeeListPane1.Reload("CityID=" & Me.City.CityID.ToString)
    End Sub

    ''' <summary>
    ''' Any exception while copying the name into the City sets Cancel, which lets whoever raised
    ''' CityValidating reject the edit.
    ''' </summary>
    Private Sub ValidateCity(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        Try
            Me.City.Name = Me.CityNameEditor1.Text
        Catch
            e.Cancel = True
        End Try
    End Sub
#End Region

#Region " Panel Events "
    '** Triggers the form to show the general panel
    Private Sub GeneralClicked(ByVal sender As Object, ByVal e As EventArgs)
        ' Each navigation handler checks its own button and unchecks the other two, then selects
        ' the matching panel.
        Me.navGeneral.Checked = True
        Me.navCompany.Checked = False
        Me.navEmployee.Checked = False
        Me.PanelManager1.SelectedPanel = Me.pnlGeneral
    End Sub
    '** Triggers the form to show the company panel
    Private Sub CompanyClicked(ByVal sender As Object, ByVal e As EventArgs)
        Me.navCompany.Checked = True
        Me.navGeneral.Checked = False
        Me.navEmployee.Checked = False
        Me.PanelManager1.SelectedPanel = Me.pnlCompany
    End Sub
    '** Triggers the form to show the employee panel
    Private Sub EmployeeClicked(ByVal sender As Object, ByVal e As EventArgs)
        Me.navEmployee.Checked = True
        Me.navGeneral.Checked = False
        Me.navCompany.Checked = False
        Me.PanelManager1.SelectedPanel = Me.pnlEmployee
    End Sub
#End Region

#Region " Toolbar Events "
    Public Overrides Sub Export()
        Try
            Dim report As New ReportDocument()
            ' The report source is the City's string form.
            report.SetSource(Me.City.ToString)
            report.Normalize()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Public Overrides Sub Print()
        Try
            Dim report As New ReportDocument()
            report.SetSource(Me.City.ToString)
            report.PrintReport()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Public Overrides Sub Refresh()
        ' Refresh does not rebind directly; it raises a change notification that carries the
        ' current City in a CityEventArgs.
        Me.NotifyChange(Me, New ChangeEventArgs(New Common.CityEventArgs(Me.City)))
    End Sub

    Public Overrides Sub Delete()
        Try
            MyBase.Delete()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
#End Region

#Region " Edit Events "
    Public Overrides Sub Cut()
        ' If the active control does not implement IEditControl, the cast throws and the bare
        ' Catch turns the command into a silent no-op.
        Try : CType(Me.ActiveControl, IEditControl).Cut() : Catch : End Try
    End Sub

    Public Overrides Sub Copy()
        Try : CType(Me.ActiveControl, IEditControl).Copy() : Catch : End Try
    End Sub

    Public Overrides Sub Paste()
        Try : CType(Me.ActiveControl, IEditControl).Paste() : Catch : End Try
    End Sub
#End Region
End Class
