' Edits one Status record in a form whose panels are switched by two navigation buttons. Once the
' form loads, StatusChanged binds every editor control to Status, sets the colour picker and
' filters the employee list by the status ID. StatusValidating writes the type, colour channels
' and name back into that same Status. The menu overrides (print, export, refresh, delete and the
' clipboard commands) all act on Status or on the active control.
Imports System.ComponentModel
Imports Framework.Gui
Imports Common

Friend NotInheritable Class StatusEditorView

    Public Sub New()
        InitializeComponent()
        ' Event wiring waits for Load, so the status and resize handlers are attached only once
        ' the form loads.
        AddHandler Me.Load, AddressOf StatusEditorView_Load
    End Sub

    Private Sub StatusEditorView_Load(ByVal sender As Object, _
                        ByVal e As System.EventArgs)
        OnResize()
        SetupEvents()
    End Sub

    Private Sub OnResize(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The panel manager keeps a 170-pixel margin. For example, an 800-wide view gives a
        ' 630-wide manager.
        PanelManager1.Width = Me.Width - 170
    End Sub

    Private Sub OnResize()
    End Sub

    Public Overrides Sub InitializeView()
        ' A full bind is forced with null arguments; OnStatusChanged ignores both and reads Status
        ' directly.
        OnStatusChanged(Nothing, Nothing)
    End Sub

    Private Sub SetupEvents()
        AddHandler StatusChanged, AddressOf OnStatusChanged
        AddHandler StatusValidating, AddressOf OnStatusValidating
        AddHandler navGeneral.Click, AddressOf OnShowGeneralClick
        AddHandler navEmployee.Click, AddressOf OnShowEmployeeClick
        ' AddressOf picks the two-argument OnResize overload here, because that is the one that
        ' matches the Resize delegate.
        AddHandler Me.Resize, AddressOf OnResize
    End Sub

    Private Overloads Sub OnStatusChanged(ByVal sender As Object, _
                            ByVal e As StatusEventArgs)
        ' Skipping design mode keeps the designer from binding to a Status that does not exist.
        If Me.DesignMode Then Exit Sub
        ' Binds every control on every panel. Controls that are not IEditorControl, such as
        ' Label1, are skipped.
        For z As Integer = 0 To PanelManager1.Panels.Count - 1
            Dim panel As Common.ManagedPanel = PanelManager1.Panels(z)
            For i As Integer = 0 To panel.Controls.Count - 1
                Dim ctrl As Control = panel.Controls(i)
                Try
                    Dim editor As Framework.Gui.IEditorControl = TryCast(ctrl, Framework.Gui.IEditorControl)
                    ' A failing editor shows its message and the loop moves on to the next
                    ' control.
                    If editor IsNot Nothing Then editor.Databind(Status)
                Catch ex As Exception
                    MessageBox.Show(ex.Message)
                End Try
            Next
        Next
        ' The picker is no editor: it shows the stored colour, and a new status starts red.
        ColorPicker1.SelectedColor = If(Status.StatusID > 0, Color.FromArgb(Status.Red, Status.Green, Status.Blue), Color.Red)
        ' The filter text is built from the ID. For example, ID 12 gives "StatusID=12".
        EmployeeListPane1.Reload("StatusID=" & Status.StatusID.ToString)
    End Sub

    Private Overloads Sub OnStatusValidating(ByVal sender As Object, _
                            ByVal e As System.ComponentModel.CancelEventArgs)
        Try
            Dim col As System.Drawing.Color
            Dim coltype As Integer = StatusStatusTypeIDEditor1.SelectedValue
            col = ColorPicker1.SelectedColor
            ' A type ID of zero or less falls back to the first status type the database returns.
            If (coltype <= 0) Then coltype = GetDefaultStatusTypeID()

            ' Status is written only here, while validating. An exception skips the remaining
            ' fields and cancels validation.
            Status.StatusTypeID = coltype
            Status.Blue = col.B
            Status.Green = col.G
            Status.Name = StatusNameEditor1.Text
            Status.Red = col.R
        Catch ex As Exception
            e.Cancel = True
        End Try
    End Sub

    Private Function GetDefaultStatusTypeID() As Integer
        Dim sFac As New Database.StatusTypeFacade
        Try
            ' If GetAllStatusTypes throws, for instance on an empty list, the function returns 0,
            ' the default Integer.
            GetDefaultStatusTypeID = sFac.GetAllStatusTypes()(0).StatusTypeID
        Catch ex As Exception
        End Try
    End Function

    Private Sub OnShowEmployeeClick(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The two navigation buttons act as a radio pair, so checking one clears the other.
        navEmployee.Checked = True
        navGeneral.Checked = False
        PanelManager1.SelectedPanel = pnlEmployee
    End Sub

    Private Sub OnShowGeneralClick(ByVal sender As Object, ByVal e As System.EventArgs)
        navGeneral.Checked = True
        navEmployee.Checked = False
        PanelManager1.SelectedPanel = pnlGeneral
    End Sub

    Public Overrides Sub Export()
        Try
            Dim rep As New ReportDocument()
            ' The report source is Status's ToString text.
            rep.SetSource(Status.ToString)
            rep.Normalize()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Public Overrides Sub Print()
        Try
            Dim rep As New ReportDocument()
            rep.SetSource(Status.ToString)
            rep.PrintReport()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Public Overrides Sub Refresh()
        ' Status is wrapped in StatusEventArgs, which is then wrapped in ChangeEventArgs.
        NotifyChange(Me, New ChangeEventArgs(New StatusEventArgs(Status)))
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
            ' If the active control is not an IEditControl, the cast throws and the exception is
            ' swallowed, so the command does nothing. Copy and Paste follow the same pattern.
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

    Private Sub StatusName_AddNewItemClicked(ByVal sender As Object, _
            ByVal e As System.EventArgs) Handles StatusStatusTypeIDEditor1.AddNewItemClicked
        Me.Cursor = Cursors.WaitCursor
        Try
            Dim StatusTypeName As New StatusTypeDialog()
            StatusTypeName.ShowDialog()
            ' A form shown with ShowDialog is not disposed on close, so it is disposed here.
            StatusTypeName.Dispose()
            ' Rebinding the type editor lets it show a type added in the dialog.
            StatusStatusTypeIDEditor1.DataBind(Status)
        Catch ex As Exception
        End Try
        ' The cursor is reset after the Try block, so it returns to normal even when the dialog
        ' fails.
        Me.Cursor = Cursors.Default
    End Sub

End Class
