' Hosts a country editor whose controls sit on panels in PanelManager1, with three navigation
' buttons choosing the visible panel. Event wiring happens on Load: CountryChanged rebinds every
' IEditorControl on every panel to Me.Country, then reloads the district and location lists for
' that country. InitializeView runs the same binding directly. CountryValidating copies editor
' values back into Country and cancels if any setter throws. Print and export build a
' ReportDocument from Country's string form, and clipboard commands go to the active control
' through IEditControl.
Imports Framework.Gui

Partial Friend NotInheritable Class CountryDetailView

    Inherits CountryBaseView

    Public Sub New()

        Me.InitializeComponent()
        ' Other handlers are attached only in OnLoad, so before Load fires, CountryChanged and the
        ' navigation buttons have no handlers.
        AddHandler Me.Load, AddressOf OnLoad
    End Sub

#Region " Base Members Overrides "

    Private Sub OnLoad(ByVal sender As Object, ByVal e As EventArgs)

        Me.DoLayout()
        Me.InitializeSubscriptions()

    End Sub

    Private Sub OnResize(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Keeps the panel area 170 pixels narrower than the view; for example, a 900-pixel-wide
        ' view gives PanelManager1 a width of 730.
        Me.PanelManager1.Width = Me.Width - 170
    End Sub

    Private Sub DoLayout()

    End Sub

    Public Overrides Sub InitializeView()
        ' InitializeControls never reads its arguments and binds from Me.Country, so passing
        ' Nothing for both is enough.
        Me.InitializeControls(Nothing, Nothing)
    End Sub

    Private Sub InitializeSubscriptions()

        AddHandler Me.CountryChanged, AddressOf InitializeControls
        AddHandler Me.CountryValidating, AddressOf OnCountryValidating

        AddHandler Me.navGeneral.Click, AddressOf OnGeneralNavigateClicked
        AddHandler Me.navDistrict.Click, AddressOf OnDistrictNavigateClicked
        AddHandler Me.navLocation.Click, AddressOf OnLocationNavigateClicked

        AddHandler Me.Resize, AddressOf OnResize
    End Sub


    Private Sub InitializeControls(ByVal sender As Object, ByVal e As Common.CountryEventArgs)

        ' Skips binding and list reloads while the view is hosted in the designer.
        If Me.DesignMode Then Exit Sub

        Dim panel As Common.ManagedPanel
        Dim control As Control

        For i = 0 To Me.PanelManager1.Panels.Count - 1

            ' The cast expects every panel to be a ManagedPanel; any other type throws outside the
            ' Try below and stops the whole rebind.
            panel = CType(Me.PanelManager1.Panels(i), Common.ManagedPanel)

            For j = 0 To panel.Controls.Count - 1

                control = panel.Controls(j)

                Try
                    ' A control that does not implement IEditorControl is skipped, so every
                    ' panel's controls can be walked without type checks.
                    Dim editor As IEditorControl = TryCast(control, IEditorControl)
                    If editor IsNot Nothing Then editor.DataBind(Me.Country)
                Catch ex As Exception
                    ' A failed bind is shown to the user, and the loop goes on to the next
                    ' control.
                    MessageBox.Show(ex.Message)
                End Try

            Next

        Next

        ' Both lists are filtered to the current country after binding. For example, CountryID 12
        ' gives "CountryID = 12". This reruns on every CountryChanged.
        Me.DistrictListPane1.Reload("CountryID = " & Me.Country.CountryID.ToString())
        Me.LocationListPane1.Reload("CountryID = " & Me.Country.CountryID.ToString())

    End Sub

    Private Sub OnCountryValidating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)

        Try
            ' The fields are copied in order. A setter that throws leaves the later fields
            ' unassigned and cancels validation.
            Me.Country.Code = Me.CountryCodeEditor1.Text
            Me.Country.IsActive = Me.CountryIsActiveEditor1.Checked
            Me.Country.Name = Me.CountryNameEditor1.Text
            Me.Country.ShortName = Me.CountryShortNameEditor1.Text
        Catch ex As Exception
            ' The exception message is not shown; only the cancel flag reports the rejection to
            ' whoever raised CountryValidating.
            e.Cancel = True
        End Try

    End Sub

    Private Sub OnGeneralNavigateClicked(ByVal sender As Object, ByVal e As EventArgs)

        '1. normalize command buttons
        Me.navGeneral.Checked = True
        ' The three buttons act as a radio group, so exactly one stays checked and matches the
        ' selected panel.
        Me.navDistrict.Checked = False
        Me.navLocation.Checked = False

        '2. activate panel
        Me.PanelManager1.SelectedPanel = Me.pnlGeneral

    End Sub

    Private Sub OnDistrictNavigateClicked(ByVal sender As Object, ByVal e As EventArgs)

        '1. normalize command buttons
        Me.navDistrict.Checked = True
        Me.navGeneral.Checked = False
        Me.navLocation.Checked = False

        '2. activate panel
        Me.PanelManager1.SelectedPanel = Me.pnlDistrict

    End Sub

    Private Sub OnLocationNavigateClicked(ByVal sender As Object, ByVal e As EventArgs)

        '1. normalize command buttons
        Me.navLocation.Checked = True
        Me.navGeneral.Checked = False
        Me.navDistrict.Checked = False

        '2. activate panel
        Me.PanelManager1.SelectedPanel = Me.pnlLocation

    End Sub

    Public Overrides Sub Export()
        Try
            Dim rpt As New ReportDocument
            rpt.SetSource(Me.Country.ToString)
            ' Any error here is swallowed, so a failed export gives no message, unlike Print.
            rpt.Normalize()
        Catch ex As Exception
        End Try
    End Sub

    Public Overrides Sub Print()
        Try
            Dim rpt As New ReportDocument
            rpt.SetSource(Me.Country.ToString)
            rpt.PrintReport()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Public Overrides Sub Refresh()
        ' Raises a change notification wrapping the current Country object rather than reloading
        ' it.
        Me.NotifyChange(Me, New Framework.Gui.ChangeEventArgs(New Common.CountryEventArgs(Me.Country)))
    End Sub

    Public Overrides Sub Delete()

        Try
            ' Errors from the base delete are shown in a message box instead of propagating to the
            ' caller.
            MyBase.Delete()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    Public Overrides Sub Cut()
        Try
            ' If the active control is not an IEditControl, or nothing is active, the exception is
            ' swallowed and the command does nothing.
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

End Class
