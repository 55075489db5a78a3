' A form for editing one log type. When it loads, it attaches handlers so that a change of the
' current log type rebinds every editor control on each managed panel and reloads the log list
' filtered to that type. Validation writes the name editor's text back into the type. Two
' navigation buttons switch between the general and log panels and keep their checked states
' exclusive. Export and Print build a ReportDocument from the type's string form, and the
' clipboard commands forward to whichever control is active.
Partial Friend NotInheritable Class LogTypeEditView

    ''' <summary>
    ''' The handlers are attached only here, after layout, so events raised before the form loads do
    ''' not reach them.
    ''' </summary>
    Private Sub LogTypeView_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        LayoutView()
        MapEvents()
    End Sub

    Private Sub LayoutForm(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Keeps the panel manager 170 pixels narrower than the form, so a 900-wide form gives a
        ' 730-wide manager; this runs on each Resize.
        Me.PanelManager1.Width = Me.Width - 170
    End Sub

    Private Sub LayoutView()

    End Sub

    Public Overrides Sub InitializeView()
        ' Passes Nothing for both arguments, which the binding method never reads.
        LogTypeView_BindView(Nothing, Nothing)
    End Sub
    Private Sub MapEvents()
        AddHandler Me.LogTypeChanged, AddressOf LogTypeView_BindView
        AddHandler Me.LogTypeValidating, AddressOf LogTypeView_Validating
        AddHandler navGeneral.Click, AddressOf navGeneral_Click
        AddHandler navLog.Click, AddressOf navLog_Click
        AddHandler Me.Resize, AddressOf LayoutForm
    End Sub

    Private Sub LogTypeView_BindView(ByVal sender As Object, ByVal e As Common.LogTypeEventArgs)
        If Me.DesignMode = True Then Exit Sub

        Dim i, ii As Integer

        For i = 0 To Me.PanelManager1.Panels.Count - 1
            Dim mp As Common.ManagedPanel = Me.PanelManager1.Panels(i)
            For ii = 0 To mp.Controls.Count - 1
                Dim ctl As System.Windows.Forms.Control = mp.Controls(ii)
                Try
                    ' Controls that do not implement IEditorControl are skipped, so only editors
                    ' on every panel get bound.
                    Dim editor As Framework.Gui.IEditorControl = TryCast(ctl, Framework.Gui.IEditorControl)
                    If editor IsNot Nothing Then editor.Databind(CType(Me.LogType, Object))
                Catch ex As Exception
                    ' A failing editor shows its message, and the loop then moves on to the next
                    ' control.
                    MessageBox.Show(ex.Message)
                End Try
            Next
        Next i
        ' Restricts the list to this type's entries, e.g. ID 7 gives "LogTypeID=7". This
        ' line is outside the Try, so its exceptions propagate.
        LogListPane1.Reload("LogTypeID=" & LogType.LogTypeID.ToString)
    End Sub

    Private Sub LogTypeView_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        Try
            ' Sets e.Cancel when the assignment fails, so validation stops.
            LogType.Name = LogTypeNameEditor1.Text
        Catch ex As Exception
            ' The exception text is dropped, so the user sees no message for it.
            e.Cancel = True

        End Try
    End Sub

    Private Sub navGeneral_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        navGeneral.Checked = True
        navLog.Checked = False
        Me.PanelManager1.SelectedPanel = pnlGeneral
    End Sub

    Private Sub navLog_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        navLog.Checked = True
        navGeneral.Checked = False
        Me.PanelManager1.SelectedPanel = pnlLog
    End Sub

    Public Overrides Sub [Export]()
        Try
            ' Errors from building or normalizing the report are shown as a message box instead of
            ' propagating.
            Dim fm As New ReportDocument()
            fm.SetSource(LogType.ToString)
            fm.Normalize()
        Catch ex As Exception
            MessageBox.Show(ex.Message)

        End Try
    End Sub

    Public Overrides Sub Print()
        Try
            Dim fm As New ReportDocument()
            fm.SetSource(LogType.ToString)
            fm.PrintReport()

        Catch ex As Exception
            MessageBox.Show(ex.Message)

        End Try
    End Sub

    Public Overrides Sub Refresh()
        NotifyChange(Me, New Framework.Gui.ChangeEventArgs(New Common.LogTypeEventArgs(Me.LogType)))
    End Sub

    Public Overrides Sub Delete()
        Try
            ' Errors from the base deletion are shown to the user instead of propagating.
            MyBase.Delete()

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Public Overrides Sub Cut()
        Try
            ' If the active control is Nothing or does not implement IEditControl, the cast throws
            ' and the command silently does nothing; Copy and Paste behave the same way.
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
