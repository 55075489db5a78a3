' Shows one Permission as editable fields spread over managed panels, with a user list filtered to
' it. Events are wired only when the form loads. Each PermissionChanged, and InitializeView, then
' binds every editor control to the current Permission and reloads the user list. On validation,
' the editor values are written back onto the Permission. Two nav buttons switch between the
' general and user panels, and the Cut, Copy and Paste commands go to whichever control is active.
Imports Framework.Gui
Imports System.ComponentModel
Imports Common

Friend NotInheritable Class PermissionDetailView
    Inherits PermissionBaseView

#Region "Event Handlers"

#Region "Form and Control Events"
    ''' <summary>
    ''' ResizeEvents is empty, so all handlers come from WireEvents; PermissionChanged and
    ''' PermissionValidating are not handled before the form loads.
    ''' </summary>
    Private Sub PermissionView_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ResizeEvents()
        WireEvents()
    End Sub

    Private Sub ResizeEvents()
    End Sub

    Private Sub __Resize(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Keeps the panel manager 170 pixels narrower than the view; a 900-pixel-wide view gives a
        ' 730-pixel panel manager.
        Me.PanelManager1.Width = Me.Width - 170
    End Sub

#End Region

#Region "Overrides"
    Public Overrides Sub InitializeView()
        ' Runs the same binding pass as a PermissionChanged event, passing Nothing for sender and
        ' args, which the handler never reads.
        PermissionView_PermissionChanged(Nothing, Nothing)
    End Sub

    Private Sub WireEvents()
        AddHandler Me.PermissionChanged, AddressOf PermissionView_PermissionChanged
        AddHandler Me.PermissionValidating, AddressOf PermissionView_PermissionValidating
        AddHandler Me.navGeneral.Click, AddressOf navGeneral_Click
        AddHandler Me.navUser.Click, AddressOf navUser_Click
        AddHandler Me.Resize, AddressOf __Resize
    End Sub

    Private Sub PermissionView_PermissionChanged(ByVal sender As Object, ByVal e As Common.PermissionEventArgs)
        ' Skips binding at design time.
        If Me.DesignMode Then Return
        Dim pnl As ManagedPanel
        For i As Integer = 0 To Me.PanelManager1.Panels.Count - 1
            pnl = Me.PanelManager1.Panels(i)
            For n As Integer = 0 To pnl.Controls.Count - 1
                Dim c As Control = pnl.Controls(n)
                Try
                    ' Controls that are not IEditorControl are skipped; a failing Databind is
                    ' shown and the loop goes on.
                    Dim editor As IEditorControl = TryCast(c, IEditorControl)
                    If editor IsNot Nothing Then editor.Databind(Me.Permission)
                Catch ex As Exception
                    MessageBox.Show(ex.Message)

                End Try
            Next
        Next
        ' The user list is filtered by a text expression built from the ID, so PermissionID 7
        ' gives "PermissionID = 7".
        Me.UserListPane1.Reload("PermissionID = " & Me.Permission.PermissionID.ToString())
    End Sub

    Private Sub PermissionView_PermissionValidating(ByVal sender As Object, ByVal e As CancelEventArgs)
        Try
            ' Copies every editor value back onto the Permission. e.Cancel is set only when that
            ' fails, which blocks validation.
            Me.Permission.AllowCreate = Me.PermissionAllowCreateEditor1.Checked
            Me.Permission.AllowDelete = Me.PermissionAllowDeleteEditor1.Checked
            Me.Permission.AllowReports = Me.PermissionAllowReportsEditor1.Checked
            Me.Permission.AllowRetrieve = Me.PermissionAllowRetrieveEditor1.Checked
            Me.Permission.AllowUpdate = Me.PermissionAllowUpdateEditor1.Checked
            Me.Permission.Name = Me.PermissionNameEditor1.Text
        Catch ex As Exception
            e.Cancel = True

        End Try
    End Sub

    Private Sub navGeneral_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The nav buttons work as a pair: each click checks its own button, clears the other and
        ' selects its panel.
        Me.navGeneral.Checked = True
        Me.navUser.Checked = False
        Me.PanelManager1.SelectedPanel = Me.pnlGeneral
    End Sub

    Private Sub navUser_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.navUser.Checked = True
        Me.navGeneral.Checked = False
        Me.PanelManager1.SelectedPanel = Me.pnlUser
    End Sub
#End Region

    Public Overrides Sub Export()
        Try
            Dim doc As New ReportDocument()
            ' Export and Print both build a new report from the Permission's ToString text; any
            ' failure is shown in a message box instead of being raised.
            doc.SetSource(Permission.ToString)
            doc.Normalize()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Public Overrides Sub Print()
        Try
            Dim doc As New ReportDocument()
            doc.SetSource(Permission.ToString)
            doc.PrintReport()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Public Overrides Sub Refresh()
        ' Refresh sends a change notification that wraps the current Permission in
        ' PermissionEventArgs.
        NotifyChange(Me, New Framework.Gui.ChangeEventArgs(New Common.PermissionEventArgs(Permission)))
    End Sub

    Public Overrides Sub Delete()
        Try
            ' Errors from the base delete are shown to the user and not rethrown.
            MyBase.Delete()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Public Overrides Sub Cut()
        Try
            ' If the active control is not an IEditControl, or no control is active, the cast or
            ' call throws and the empty Catch makes the command do nothing. Copy and Paste work
            ' the same way.
            CType(Me.ActiveControl, IEditControl).Cut()
        Catch ex As Exception
        End Try
    End Sub

    Public Overrides Sub Copy()
        Try
            CType(Me.ActiveControl, IEditControl).Copy()
        Catch ex As Exception
        End Try
    End Sub

    Public Overrides Sub Paste()
        Try
            CType(Me.ActiveControl, IEditControl).Paste()
        Catch ex As Exception
        End Try
    End Sub
#End Region

End Class
