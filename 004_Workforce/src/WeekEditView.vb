' Edits a single week entity: on Load it hooks the base view's change and validation events, and
' during validation it copies the three editor values back into Week. Refresh raises a change
' notification carrying the current Week. Clipboard commands go to the active control through the
' edit interface, and Export and Print build a report from Week's string form. Errors are shown in
' a message box for Delete, Export and Print, and are discarded by Refresh and the clipboard
' commands.
#Region " Namespaces "
Imports Framework.Gui
#End Region

Friend NotInheritable Class WeekEditView
    Inherits Framework.Gui.WeekBaseView

    Public Sub New()
        InitializeComponent()
        ' The subscriptions are attached in the Load handler rather than in the constructor, so
        ' they wait until the form loads.
        AddHandler Me.Load, AddressOf WeekView_Load
    End Sub

#Region " Base class overrides "
    Private Sub WeekView_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)
        InitControls()
        BindSubscriptions()
    End Sub

    Private Sub InitControls()

    End Sub

    Public Overrides Sub InitializeView()
        Me.WeekView_WeekEntityChanged(Nothing, Nothing)
    End Sub

    Private Sub BindSubscriptions()
        AddHandler WeekChanged, AddressOf WeekView_WeekEntityChanged
        AddHandler WeekValidating, AddressOf WeekView_WeekEntityValidating
    End Sub

    Private Sub WeekView_WeekEntityChanged(ByVal sender As Object, ByVal arg As Common.WeekEventArgs)
    End Sub

    ''' <summary>
    ''' Editor values are copied in order end date, name, start date; if one assignment throws, the
    ''' earlier ones stay applied, the later ones are skipped and validation is cancelled.
    ''' </summary>
    Private Sub WeekView_WeekEntityValidating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        Try
            Week.EndDate = WeekEndDateEditor1.Value
            Week.Name = WeekNameEditor1.Text
            Week.StartDate = WeekStartDateEditor1.Value
        Catch ex As Exception
            e.Cancel = True

        End Try
    End Sub

    Public Overrides Sub Refresh()
        Try
            ' Week is wrapped in WeekEventArgs inside a ChangeEventArgs for the base notifier, and
            ' any exception raised while notifying is discarded.
            MyBase.NotifyChange(Me, New Framework.Gui.ChangeEventArgs(New Common.WeekEventArgs(Week)))
        Catch ex As Exception
        End Try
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
            ' If no control is active or it does not implement IEditControl, the cast or call
            ' throws and the command does nothing.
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


    Public Overrides Sub Export()
        Try
            Dim w As New ReportDocument
            w.SetSource(Week.ToString)
            w.Normalize()
        Catch ex As Exception
            MessageBox.Show(ex.Message)

        End Try
    End Sub

    Public Overrides Sub Print()
        Try
            Dim w As New ReportDocument
            w.SetSource(Week.ToString)
            w.PrintReport()
        Catch ex As Exception
            MessageBox.Show(ex.Message)

        End Try
    End Sub

End Class
