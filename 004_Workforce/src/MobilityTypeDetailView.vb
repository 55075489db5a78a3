' Shows one mobility type and binds every editor control on its managed panels to it. When the
' type changes, each panel is rebinding its editors, and InitializeView starts that same
' rebinding. Validation copies the edited name back to the object. Two navigation buttons switch
' between the general and plan panels. Export and Print build a report from the object's text
' form, and Cut, Copy and Paste go to the focused control.
Imports Common

Class MobilityTypeDetailView
    Private Sub MobilityTypePanel_Load(ByVal sender As Object, ByVal e As System.EventArgs)
        SetupControls()
        ConnectEvents()
    End Sub
    Private Sub MobilityTypePanel_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Keeps the panel manager 170 pixels narrower than the view, so a view 900 wide gives a
        ' panel manager 730 wide.
        Me.PanelManager1.Width = Me.Width - 170
    End Sub
    Private Sub SetupControls()
    End Sub
    Public Overrides Sub InitializeView()
        ' Both arguments are Nothing because the handler reads neither and binds from
        ' Me.MobilityType.
        Me.MobilityTypePanel_MobilityTypeChanged(Nothing, Nothing)
    End Sub
    ''' <summary>
    ''' Each AddHandler adds a further subscription, so running this more than once would make each
    ''' handler fire once per call.
    ''' </summary>
    Private Sub ConnectEvents()
        AddHandler Me.MobilityTypeChanged, AddressOf MobilityTypePanel_MobilityTypeChanged
        AddHandler Me.MobilityTypeValidating, AddressOf MobilityTypePanel_Validating

        AddHandler navGeneral.Click, AddressOf OnModuleClick
        AddHandler navPlan.Click, AddressOf OnPlanClick

        AddHandler Me.Resize, AddressOf MobilityTypePanel_Resize
    End Sub

    Private Sub MobilityTypePanel_MobilityTypeChanged(ByVal sender As Object, ByVal e As Common.MobilityTypeEventArgs)
        ' Binding is skipped while the form is hosted in the designer.
        If Me.DesignMode Then Return

        For panelindex As Integer = 0 To Me.PanelManager1.Panels.Count - 1
            Dim pnl As ManagedPanel = Me.PanelManager1.Panels(panelindex)
            For itemIndex As Integer = 0 To pnl.Controls.Count - 1
                Dim c As Control = pnl.Controls(itemIndex)
                ' Because the Try sits inside the inner loop, a failing editor shows its message
                ' and the remaining editors still bind.
                Try
                    ' Controls not implementing IEditorControl are skipped, so only editors are
                    ' bound.
                    Dim editor As Framework.Gui.IEditorControl = TryCast(c, Framework.Gui.IEditorControl)
                    If editor IsNot Nothing Then editor.Databind(Me.MobilityType)
                Catch ex As Exception
                    MessageBox.Show(ex.Message)
                End Try
            Next
        Next
    End Sub

    Private Sub MobilityTypePanel_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        Try
            ' Copies the edited name back. e.Cancel is set when that fails, which blocks validation.
            Me.MobilityType.Name = MobilityTypeNameEditor1.Text
        Catch ex As Exception
            e.Cancel = True
        End Try
    End Sub

    Private Sub OnModuleClick(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The two navigation buttons act as a pair: each click checks one button, clears the other
        ' and selects the matching panel.
        Me.navGeneral.Checked = True
        Me.navPlan.Checked = False
        Me.PanelManager1.SelectedPanel = Me.pnlGeneral
    End Sub
    Private Sub OnPlanClick(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.navPlan.Checked = True
        Me.navGeneral.Checked = False
        Me.PanelManager1.SelectedPanel = Me.pnlPlan
    End Sub
    Public Overrides Sub Export()
        Try
            Dim bw As New ReportDocument
            ' The report source is the object's ToString text, not its fields.
            bw.SetSource(Me.MobilityType.ToString)
            bw.Normalize()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Public Overrides Sub Print()
        Try
            Dim bw As New ReportDocument
            bw.SetSource(Me.MobilityType.ToString)
            bw.PrintReport()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Public Overrides Sub Refresh()
        ' Wraps the current MobilityType in change arguments and raises a change notification from
        ' this view.
        Me.NotifyChange(Me, New Framework.Gui.ChangeEventArgs(New Common.MobilityTypeEventArgs(MobilityType)))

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
            ' When the active control is Nothing or lacks IEditControl, the call throws and the
            ' empty Catch swallows it, so the command does nothing.
            CType(Me.ActiveControl, Common.IEditControl).Cut()
        Catch ex As Exception
        End Try
    End Sub
    Public Overrides Sub Copy()
        Try
            ' Copy follows the same pattern as Cut.
            CType(Me.ActiveControl, Common.IEditControl).Copy()
        Catch ex As Exception
        End Try
    End Sub

    Public Overrides Sub Paste()
        Try
            ' Paste follows the same pattern as Cut.
            CType(Me.ActiveControl, Common.IEditControl).Paste()
        Catch ex As Exception
        End Try
    End Sub

End Class
