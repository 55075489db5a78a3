' Shows and edits a single role: loading wires the role-change, validation, navigation and resize
' handlers, and every later role change rebinds the editors and reloads the user list for that
' role. Rebinding walks each managed panel and hands Role to every direct child that is an
' IEditorControl. The two navigation buttons act as a pair, each checking itself, unchecking the
' other and selecting its own panel. Export and Print render Role.ToString through a
' ReportDocument. Clipboard commands forward to the active control and silently do nothing when it
' cannot take them.
Option Strict On
Option Explicit On
Imports System.ComponentModel

Imports Common
Imports Framework.Gui


Friend NotInheritable Class RoleDetailView
    Inherits Framework.Gui.RoleBaseView

#Region "Component Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Component Designer.
        InitializeComponent()
    End Sub

#End Region

    Private Sub Me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        PanelManager1_Resize()
        InitView()
    End Sub
    Private Sub PanelManager1_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Keeps a fixed 170-pixel strip beside the panel manager, so an 800-pixel-wide view gives
        ' the panels 630 pixels.
        PanelManager1.Width = Me.Width - 170
    End Sub
    Private Sub PanelManager1_Resize()
    End Sub
    ''' <summary>
    ''' Reuses the role-change handler for a full rebind; the handler reads Role directly and never
    ''' looks at its arguments, so Nothing is safe to pass here.
    ''' </summary>
    Public Overrides Sub InitializeView()
        Me_RoleChanged(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Each AddHandler adds one more subscription, so calling this a second time would run every
    ''' handler twice; Load calls it once.
    ''' </summary>
    Private Sub InitView()
        AddHandler RoleChanged, AddressOf Me_RoleChanged
        AddHandler RoleValidating, AddressOf Me_RoleValidating
        AddHandler navGeneral.Click, AddressOf navGeneral_Click
        AddHandler navUser.Click, AddressOf navUser_Click
        AddHandler Me.Resize, AddressOf PanelManager1_Resize
    End Sub

    ''' <summary>
    ''' Also runs on every RoleChanged event after InitView has wired it.
    ''' </summary>
    Private Sub Me_RoleChanged(ByVal sender As Object, ByVal e As Common.RoleEventArgs)
        ' In the designer there is no live Role to bind, so binding is skipped entirely.
        If Me.DesignMode Then
            Exit Sub
        End If
        For i As Integer = 0 To PanelManager1.Panels.Count - 1
            Dim pnl As ManagedPanel = PanelManager1.Panels(i)
            Dim ctl As System.Windows.Forms.Control
            ' Only direct children of each panel are bound. Controls without IEditorControl are
            ' skipped.
            For j As Integer = 0 To pnl.Controls.Count - 1
                ctl = pnl.Controls(j)
                ' The Try sits inside the loop, so one failing editor shows its message and the
                ' remaining controls still get bound.
                Try
                    Dim editor As Framework.Gui.IEditorControl = TryCast(ctl, Framework.Gui.IEditorControl)
                    If editor IsNot Nothing Then editor.Databind(Role)
                Catch ex As Exception
                    MessageBox.Show(ex.Message)
                End Try
            Next
        Next
        ' Added userpanel 
        UserListPane1.Reload("RoleID=" & Role.RoleID.ToString)
    End Sub

    Private Sub Me_RoleValidating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs)
        Try
            ' Copies the edited name into Role. The handler sets Cancel when that fails, which
            ' blocks validation.
            Role.Name = RoleNameEditor1.Text
        Catch ex As Exception
            e.Cancel = True
        End Try
    End Sub

    ''' <summary>
    ''' The two buttons behave like a radio pair, and the selected panel always matches the checked
    ''' button.
    ''' </summary>
    Private Sub navGeneral_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.navGeneral.Checked = True
        Me.navUser.Checked = False
        Me.PanelManager1.SelectedPanel = Me.pnlGeneral
    End Sub

    Private Sub navUser_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.navUser.Checked = True
        Me.navGeneral.Checked = False
        Me.PanelManager1.SelectedPanel = Me.pnlUser
    End Sub
    ''' <summary>
    ''' Any failure while building or normalizing the report is shown to the user rather than passed
    ''' up to the caller.
    ''' </summary>
    Public Overrides Sub Export()
        Try
            Dim v As New ReportDocument
            v.SetSource(Role.ToString)
            v.Normalize()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    Public Overrides Sub Print()
        Try
            Dim v As New ReportDocument
            v.SetSource(Role.ToString)
            v.PrintReport()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Wraps the current role in RoleEventArgs so listeners receive the same object this view is
    ''' editing.
    ''' </summary>
    Public Overrides Sub Refresh()
        NotifyChange(Me, New Framework.Gui.ChangeEventArgs(New Common.RoleEventArgs(Role)))
    End Sub
    Public Overrides Sub Delete()
        Try
            MyBase.Delete()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' If the active control does not implement IEditControl the cast throws, and if there is no
    ''' active control the call throws; both are swallowed, so Cut does nothing.
    ''' </summary>
    Public Overrides Sub Cut()
        Try
            CType(ActiveControl, Common.IEditControl).Cut()
        Catch ex As Exception
        End Try

    End Sub

    Public Overrides Sub Copy()
        Try
            CType(ActiveControl, Common.IEditControl).Copy()
        Catch ex As Exception
        End Try
    End Sub

    Public Overrides Sub Paste()
        Try
            CType(ActiveControl, Common.IEditControl).Paste()
        Catch ex As Exception
        End Try
    End Sub

End Class
