' Shows and edits one status type. On load it wires handlers so that each status-type change
' rebinds every editor control in every managed panel to the current status type, then reloads the
' status list filtered by that type's ID. Validation copies the name editor's text into the status
' type and cancels on any exception. The two navigation buttons act as a toggle pair that selects
' the general or status panel. Export, print and delete show any error message, and clipboard
' commands ignore errors.
Imports Framework.Gui
Imports Common
Imports System.ComponentModel

Partial Friend NotInheritable Class StatusTypeDetailView
    Inherits Framework.Gui.StatusTypeBaseView

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        AddHandler Me.Load, AddressOf StatusDetailView_Load
    End Sub

    Private Sub StatusDetailView_Load(ByVal sender As Object, ByVal e As System.EventArgs)
        InitializeDisplay()
        InitializeComponents()
    End Sub

    Private Sub StatusDetailView_Resize(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Keeps the panel manager 170 pixels narrower than the form, so a 900-wide form gives a
        ' 730-wide panel manager.
        Me.PanelManager1.Width = Me.Width - 170
    End Sub

    Private Sub InitializeDisplay()

    End Sub

    Public Overrides Sub InitializeView()
        ' Passes Nothing for both arguments because PopulateControls reads Me.StatusType rather
        ' than its event arguments.
        PopulateControls(Nothing, Nothing)
    End Sub

    Private Sub InitializeComponents()
        AddHandler Me.StatusTypeChanged, AddressOf PopulateControls
        AddHandler Me.StatusTypeValidating, AddressOf StatusTypeView_TypeValidating

        AddHandler navGeneral.Click, AddressOf navGeneral_Click
        AddHandler navStatus.Click, AddressOf navStatus_Click
        AddHandler Me.Resize, AddressOf StatusDetailView_Resize
    End Sub

    Private Sub PopulateControls(ByVal sender As Object, ByVal e As StatusTypeEventArgs)

        If Me.DesignMode Then Exit Sub

        Dim ctl As Control, pnl As ManagedPanel
        For i As Integer = 0 To Me.PanelManager1.Panels.Count - 1
            pnl = CType(Me.PanelManager1.Panels(i), ManagedPanel)
            For j As Integer = 0 To pnl.Controls.Count - 1
                ctl = pnl.Controls(j)
                Try
                    ' Controls that are not IEditorControl are skipped.
                    Dim editor As IEditorControl = TryCast(ctl, IEditorControl)
                    If editor IsNot Nothing Then editor.Databind(Me.StatusType)
                Catch ex As Exception
                    ' A failure in one editor shows its message, and the loop then goes on to the
                    ' next control.
                    MessageBox.Show(ex.Message)

                End Try
            Next
        Next

        ' Runs after every panel is bound and builds a filter such as "StatusTypeID=7" for ID 7.
        Me.StatusListPane1.Reload("StatusTypeID=" & StatusType.StatusTypeID.ToString)
    End Sub

    Private Sub StatusTypeView_TypeValidating(ByVal sender As Object, ByVal e As CancelEventArgs)
        Try
            ' Any failure sets e.Cancel, so validation stops.
            StatusType.Name = Me.StatusTypeNameEditor1.Text
        Catch ex As Exception
            e.Cancel = True

        End Try
    End Sub

    Private Sub navGeneral_Click(ByVal sender As Object, ByVal e As EventArgs)
        Me.navGeneral.Checked = True
        Me.navStatus.Checked = False

        Me.PanelManager1.SelectedPanel = Me.pnlGeneral
    End Sub

    Private Sub navStatus_Click(ByVal sender As Object, ByVal e As EventArgs)
        Me.navStatus.Checked = True
        Me.navGeneral.Checked = False

        Me.PanelManager1.SelectedPanel = Me.pnlStatus
    End Sub

    Public Overrides Sub Export()
        Try
            Dim report As ReportDocument = New ReportDocument
            report.SetSource(StatusType.ToString)
            report.Normalize()
        Catch ex As Exception
            MessageBox.Show(ex.Message)

        End Try
    End Sub

    Public Overrides Sub Print()
        Try
            Dim report As ReportDocument = New ReportDocument
            report.SetSource(StatusType.ToString)
            report.PrintReport()
        Catch ex As Exception
            MessageBox.Show(ex.Message)

        End Try
    End Sub

    Public Overrides Sub Refresh()
        NotifyChange(Me, New ChangeEventArgs(New StatusTypeEventArgs(StatusType)))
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
            ' If the active control is not an IEditControl, CType throws and the empty Catch turns
            ' the command into a no-op.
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

End Class
