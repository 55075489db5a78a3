' Editor view that shows one Code object across three switchable panels: general, applicant and
' employee. Handlers are wired once the view loads. After that, each CodeChanged binds Code into
' the panels' editor controls and reloads both list panes filtered by the code's ID, while
' CodeValidating copies the edited name back into Code. The navigation buttons select panels, and
' the report, delete and clipboard commands act on Code or the active control.
Imports Framework.Gui
Imports Common

Partial NotInheritable Class ApplicantEmployeeView
    Inherits CodeBaseView

#Region "Constructor"
    Public Sub New()
        InitializeComponent()
        ' Handlers are attached in OnLoad rather than here, so CodeChanged, navigation and Resize
        ' events raised before the view loads go unhandled.
        AddHandler Load, AddressOf OnLoad
    End Sub

    Private Sub OnLoad(ByVal sender As Object, ByVal e As System.EventArgs)
        OnLayout()
        OnBindEvents()
    End Sub

    ''' <summary>
    ''' Keeps the panel manager 170 pixels narrower than the view; a 900-wide view gives a 730-wide
    ''' panel manager.
    ''' </summary>
    Private Sub OnResize(ByVal sender As Object, ByVal e As System.EventArgs)
        '-- Relayout Panels as necessary
        PanelManager1.Width = Me.Width - 170
    End Sub

#End Region

#Region "Methods: Initialize Layout"
    Private Sub OnLayout()
    End Sub

    ''' <summary>
    ''' Reuses the CodeChanged path with null arguments, which OnCodeChanged never reads, so the
    ''' current Code is bound as if it had just changed.
    ''' </summary>
    Public Overrides Sub InitializeView()
        OnCodeChanged(Nothing, Nothing)
    End Sub

#End Region

#Region "Methods: Bind All Events"
    Private Sub OnBindEvents()
        AddHandler CodeChanged, AddressOf OnCodeChanged
        AddHandler CodeValidating, AddressOf OnCodeValidating

        AddHandler navGeneral.Click, AddressOf OnGeneralClick
        AddHandler navApplicant.Click, AddressOf OnApplicantClick
        AddHandler navEmployee.Click, AddressOf OnEmployeeClick

        AddHandler Resize, AddressOf OnResize

    End Sub

#End Region

    Private Sub OnCodeChanged(ByVal sender As Object, ByVal e As Common.CodeEventArgs)

        '-- Load Code information into appropriate editor controls
        '-- We use a crude databinding mechanism in Framework.Gui.
        If Me.DesignMode Then Return
        Dim ctl As System.Windows.Forms.Control
        For i As Int32 = 0 To PanelManager1.Panels.Count - 1
            With PanelManager1.Panels(i)
                For iCtl As Int32 = 0 To .Controls.Count - 1
                    ctl = .Controls(iCtl)

                    Try
                        ' Only direct children of each panel are bound. A child that is not an
                        ' IEditorControl is skipped.
                        Dim editor As IEditorControl = TryCast(ctl, IEditorControl)
                        If editor IsNot Nothing Then editor.Databind(Code)

                    Catch ex As Exception
                        ' The error is shown and the loop goes on, so one failing editor does not
                        ' keep the remaining controls from being bound.
                        MessageBox.Show(ex.Message)

                    End Try

                Next
            End With
        Next


        '-- Load editor grids with data
        ApplicantListPane1.Reload("CodeID=" & Code.CodeID.ToString)
        ' Both panes get the same filter text; a CodeID of 42 gives "CodeID=42".
        EmployeeListPane1.Reload("CodeID=" & Code.CodeID.ToString)
    End Sub

    Private Sub OnCodeValidating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        ' The edited name is copied back here. e.Cancel is set only when the copy fails.
        Try
            '-- Validate user input here
            Code.Name = CodeNameEditor1.Text
        Catch ex As Exception
            ' The cancel flag tells whoever raised CodeValidating that the edit was not accepted.
            e.Cancel = True

        End Try

    End Sub

    ''' <summary>
    ''' Each navigation handler checks its own button and clears the other two, so only the button
    ''' for the shown panel stays checked.
    ''' </summary>
    Private Sub OnGeneralClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        navGeneral.Checked = True
        navApplicant.Checked = False
        navEmployee.Checked = False

        PanelManager1.SelectedPanel = pnlGeneral
    End Sub
    Private Sub OnApplicantClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        navApplicant.Checked = True
        navGeneral.Checked = False
        navEmployee.Checked = False
        PanelManager1.SelectedPanel = pnlApplicant
    End Sub

    Private Sub OnEmployeeClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        navEmployee.Checked = True
        navGeneral.Checked = False
        navApplicant.Checked = False
        PanelManager1.SelectedPanel = pnlEmployee
    End Sub

    ''' <summary>
    ''' Export and Print each build a fresh ReportDocument from Code's string form. Export only
    ''' normalizes it, and errors from either are shown instead of being raised.
    ''' </summary>
    Public Overrides Sub Export()
        Try
            Dim reports As New ReportDocument
            reports.SetSource(Code.ToString)
            reports.Normalize()
        Catch ex As System.Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Public Overrides Sub Print()
        Try
            Dim reports As New ReportDocument
            reports.SetSource(Code.ToString)
            reports.PrintReport()
        Catch ex As System.Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    Public Overrides Sub Refresh()
        ' Instead of repainting, Refresh wraps the current Code in a CodeEventArgs inside a
        ' ChangeEventArgs and passes it to NotifyChange.
        Me.NotifyChange(Me, New Framework.Gui.ChangeEventArgs(New CodeEventArgs(Code)))
    End Sub

    Public Overrides Sub Delete()
        Try
            MyBase.Delete()
        Catch ex As System.Exception
            MessageBox.Show(ex.Message)

        End Try

    End Sub

    Public Overrides Sub Cut()
        Try
            ' If the active control is missing or does not implement IEditControl, the call throws
            ' and the empty Catch swallows it, so the command silently does nothing.
            CType(ActiveControl, Common.IEditControl).Cut()
        Catch ex As Exception

        End Try
    End Sub
    Public Overrides Sub Copy()
        Try
            ' The same cast and silent failure as Cut apply here.
            CType(ActiveControl, Common.IEditControl).Copy()
        Catch ex As Exception

        End Try
    End Sub

    Public Overrides Sub Paste()
        Try
            ' The same cast and silent failure as Cut apply to Paste.
            CType(ActiveControl, Common.IEditControl).Paste()
        Catch ex As Exception

        End Try

    End Sub
End Class
