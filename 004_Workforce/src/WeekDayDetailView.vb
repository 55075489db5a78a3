' Provides an editing view for one week day, whose editors stay bound to the current WeekDay.
' Loading the view attaches the handlers, so each WeekDayChanged event rebinds every editor
' control in every PanelHost panel. InitializeView runs the same rebind directly. Validation
' copies the name editor's text back into WeekDay. The Export, Print, Delete and clipboard
' overrides catch exceptions, and most of them show the message.
Imports Common
Imports Framework
Imports Framework.Gui
Imports System.ComponentModel

Partial Friend NotInheritable Class WeekDayDetailView

    Public Sub New()
        InitializeComponent()
        ' Binding handlers are attached at Load rather than here, so no rebind or validation runs
        ' before the form loads.
        AddHandler Load, AddressOf Me.WeekDayGeneralView_Load

    End Sub

    Private Sub WeekDayGeneralView_Load(ByVal sender As Object, ByVal e As System.EventArgs)
        InitBindings()
    End Sub

    Private Sub WeekDayGeneralView_Resize(ByVal sender As Object, ByVal e As EventArgs)
        ' The host stays 170 pixels narrower than the view; for example, a view 600 wide gives a
        ' host 430 wide.
        Me.PanelHost.Width = Me.Width - 170
    End Sub

    Public Overrides Sub InitializeView()
        ' Both arguments may be Nothing because WeekDayChanging reads neither and binds from the
        ' WeekDay property.
        WeekDayChanging(Nothing, Nothing)
    End Sub

    Private Sub InitBindings()
        AddHandler WeekDayChanged, AddressOf WeekDayChanging
        AddHandler WeekDayValidating, AddressOf WeekDayValidate
        AddHandler GeneralItem.Click, AddressOf NavigateToPanel
        AddHandler Me.Resize, AddressOf Me.WeekDayGeneralView_Resize
    End Sub

    Private Sub WeekDayChanging(ByVal sender As Object, ByVal e As Common.WeekDayEventArgs)
        ' Binding is skipped in the designer.
        If Not Me.DesignMode Then

            For i As Integer = 0 To PanelHost.Panels.Count - 1
                ' Each entry of Panels must be a ManagedPanel; the cast sits outside the Try, so
                ' any other type raises out of this handler.
                Dim pnl As ManagedPanel = CType(PanelHost.Panels(i), ManagedPanel)
                For j As Integer = 0 To pnl.Controls.Count - 1
                    Dim ctrl As Control = pnl.Controls(j)
                    Try
                        ' A control that is not an editor is skipped; a failed bind is shown, and
                        ' the loop goes on to the rest.
                        Dim editor As Framework.Gui.IEditorControl = TryCast(ctrl, Framework.Gui.IEditorControl)
                        If editor IsNot Nothing Then editor.Databind(WeekDay)
                    Catch exc As Exception
                        MessageBox.Show(exc.Message)
                    End Try
                Next
            Next
        End If
    End Sub

    Private Sub WeekDayValidate(ByVal sender As Object, ByVal e As CancelEventArgs)
        Try
            ' A failure sets e.Cancel, so validation stops.
            WeekDay.Name = Me.NameEditor.Text
        Catch exc As Exception
            e.Cancel = True
        End Try

    End Sub

    Private Sub NavigateToPanel(ByVal sender As Object, ByVal e As EventArgs)
        Me.GeneralItem.Checked = True
        ' The navigation item is checked and the General panel is shown.
        PanelHost.SelectedPanel = GeneralPanel
    End Sub

    Public Overrides Sub Export()
        Try
            Dim exporter As New ReportDocument
            ' Export and Print both feed the report the string form of WeekDay.
            exporter.SetSource(WeekDay.ToString)
            exporter.Normalize()
        Catch exc As Exception
            MessageBox.Show(exc.Message)

        End Try
    End Sub
    Public Overrides Sub [Print]()
        Try
            Dim exporter As New ReportDocument
            exporter.SetSource(WeekDay.ToString)
            exporter.PrintReport()
        Catch exc As Exception
            MessageBox.Show(exc.Message)

        End Try
    End Sub
    Public Overrides Sub Refresh()
        ' Raises a change notification carrying the current WeekDay instead of reloading anything.
        NotifyChange(Me, New Framework.Gui.ChangeEventArgs(New Common.WeekDayEventArgs(WeekDay)))
    End Sub
    Public Overrides Sub Delete()
        Try
            MyBase.Delete()
        Catch exc As Exception
            MessageBox.Show(exc.Message)

        End Try
    End Sub
    Public Overrides Sub Cut()
        Try
            ' If the active control lacks IEditControl, the cast throws, the exception is
            ' swallowed and the command does nothing.
            CType(Me.ActiveControl, Common.IEditControl).Cut()
        Catch exc As Exception

        End Try
    End Sub
    Public Overrides Sub Copy()
        Try
            CType(Me.ActiveControl, Common.IEditControl).Copy()
        Catch exc As Exception

        End Try
    End Sub
    Public Overrides Sub Paste()
        Try
            CType(Me.ActiveControl, Common.IEditControl).Paste()
        Catch exc As Exception

        End Try
    End Sub

End Class
