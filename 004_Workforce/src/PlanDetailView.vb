' Shows one plan in a view that switches between a general panel and an employee panel. Handlers
' are wired when the form loads. On each plan change, the plan is bound into every editor control
' on the managed panels and the employee list is reloaded for that plan. Validation copies the
' name editor's text into the plan. Print, Export and Delete show any exception in a message box,
' while Cut, Copy and Paste ignore failures.
Partial Friend NotInheritable Class PlanDetailView
    Inherits Framework.Gui.PlanBaseView

    Private Sub Plan_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SetupEventHandlers()
        ' Handlers are attached only here, so PlanChanged and nav clicks raised before Load never
        ' reach this view.
        AddHandlers()
    End Sub

    Private Sub Plan_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' The panel area follows the form width minus 170 pixels, so an 800-pixel form gives a
        ' 630-pixel panel manager.
        PanelManager1.Width = Me.Width - 170
    End Sub

    Private Sub SetupEventHandlers()

    End Sub

    Public Overrides Sub InitializeView()
        ' Passing Nothing works because Plan_PlanChanged reads the view's Plan property rather
        ' than sender or e.
        Plan_PlanChanged(Nothing, Nothing)
    End Sub

    Private Sub AddHandlers()
        AddHandler PlanChanged, AddressOf Plan_PlanChanged
        AddHandler PlanValidating, AddressOf Plan_PlanValidating
        AddHandler navGeneral.Click, AddressOf HandleNavClick
        AddHandler navEmployee.Click, AddressOf HandleNavEmployeeClick

        AddHandler Resize, AddressOf Plan_Resize
    End Sub

    Private Sub Plan_PlanChanged(ByVal sender As Object, ByVal e As Common.PlanEventArgs)
        Dim pnl As Common.ManagedPanel
        ' This skips binding in the designer, where there is no plan to bind.
        If Me.DesignMode Then
            Return
        End If

        For lcv As Integer = 0 To PanelManager1.Panels.Count - 1
            pnl = PanelManager1.Panels(lcv)
            For Index As Integer = 0 To pnl.Controls.Count - 1
                Dim ctrl As Control = pnl.Controls(Index)
                ' The Try wraps each control, so one failing Databind shows its message and the
                ' loop moves on to the next control.
                Try

                    ' Controls that don't implement IEditorControl are skipped.
                    Dim editor As Framework.Gui.IEditorControl = TryCast(ctrl, Framework.Gui.IEditorControl)
                    If editor IsNot Nothing Then editor.Databind(Plan)
                Catch ex As Exception
                    MessageBox.Show(ex.Message)
                End Try
            Next
        Next

        ' The employee list is filtered to rows whose PlanID equals this plan's PlanID.
        EmployeeListPane1.Reload("PlanID = " + plan.PlanID.ToString)

    End Sub

    Private Sub Plan_PlanValidating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        Try
            ' If the Name setter throws, validation is cancelled and the exception text is
            ' dropped.
            plan.Name = PlanNameEditor1.Text
        Catch ex As System.Exception
            e.Cancel = True
        End Try
    End Sub

    Private Sub HandleNavClick(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The two nav handlers keep exactly one button checked and select the matching panel.
        navGeneral.Checked = True
        navEmployee.Checked = False
        PanelManager1.SelectedPanel = pnlGeneral
    End Sub

    Private Sub HandleNavEmployeeClick(ByVal sender As Object, ByVal e As System.EventArgs)
        navEmployee.Checked = True
        navGeneral.Checked = False
        PanelManager1.SelectedPanel = pnlEmployee
    End Sub

    Public Overrides Sub Print()
        Try
            Dim printer As New TextPrintDocument(PrintText())
            printer.PrintFont = New Font("Tahoma", 10)
            printer.Print()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub
    Private Function PrintText() As String
        ' With no plan, the text is empty rather than an exception.
        If Plan Is Nothing Then Return String.Empty

        Dim builder As New System.Text.StringBuilder
        Try
            ' For a plan named Q1, the text so far is "Name: Q1" plus a newline, then "Is Current
            ' Plan: ". Any exception keeps whatever was already appended.
            builder.Append("Name: " & plan.Name.ToString & Environment.NewLine)
            builder.Append("Is Current Plan: ")

        Catch ex As Exception
        End Try

        Return builder.ToString()
    End Function

    Public Overrides Sub Export()
        Try

            Dim s As New ReportDocument
            ' The report source is the plan's ToString text.
            s.SetSource(plan.ToString)
            s.Normalize()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    Public Overrides Sub Refresh()
        ' Refresh wraps the current plan in PlanEventArgs inside ChangeEventArgs and raises it
        ' through the base change notification.
        MyBase.NotifyChange(Me, New Framework.Gui.ChangeEventArgs(New Common.PlanEventArgs(plan)))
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
            ' If ActiveControl is Nothing or lacks IEditControl, the cast or call throws and the
            ' empty Catch makes this a no-op; Copy and Paste behave the same.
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

End Class
