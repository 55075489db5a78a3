' Edits Target records in a form titled "Target" and forwards each command it overrides to the
' TargetView control, which does the actual work. A record reaches the view through NotifyChange,
' either from the record-taking constructor or from AddNew. InitializeView runs when the form
' loads. The save commands play a sound and wait for it to finish before closing or refreshing.
Imports Common
Imports Common.Business
Imports Framework.Gui

Friend NotInheritable Class TargetForm

    Public Sub New()
        MyBase.New()

        InitializeComponent()
        Me.Title = "Target"
        AddHandler Me.Load, AddressOf frmTargetLoad
    End Sub
    Public Sub New(ByVal targetItem As Target)
        MyBase.New()

        InitializeComponent()
        Me.Title = "Target"
        ' The view gets the passed record here, before Load fires and InitializeView runs.
        TargetView.NotifyChange(Me, New ChangeEventArgs(New TargetEventArgs(targetItem)))
        AddHandler Me.Load, AddressOf frmTargetLoad
    End Sub

    Private Sub frmTargetLoad(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.TargetView.InitializeView()

    End Sub

    Public Overrides Sub CloseForm()
        MyBase.Close()
    End Sub
    Public Overrides Sub AddNew()
        ' Starts a blank record by sending a new Target through the same NotifyChange path the
        ' constructor uses.
        TargetView.NotifyChange(Me, New ChangeEventArgs( _
            New TargetEventArgs(New Target())))
    End Sub
    Public Overrides Sub Delete()
        TargetView.Delete()
    End Sub
    Public Overrides Sub MoveNext()
        TargetView.MoveToNext()
    End Sub
    Public Overrides Sub MovePrevious()
        TargetView.MoveToPrevious()
    End Sub
    Public Overrides Sub Print()
        TargetView.Print()
    End Sub
    Public Overrides Sub Export()
        TargetView.Export()
    End Sub
    Public Overrides Sub SaveAndClose()
        TargetView.Save()
        My.Computer.Audio.Play(Resources2.GetStream2, AudioPlayMode.WaitToComplete)
        Me.CloseForm()
    End Sub
    Public Overrides Sub SaveAndRefresh()
        TargetView.Save()
        My.Computer.Audio.Play(Resources2.GetStream2, AudioPlayMode.WaitToComplete)
        Me.Refresh()
    End Sub

    Public Overrides Sub Cut()
        TargetView.Cut()
    End Sub
    Public Overrides Sub Copy()
        TargetView.Copy()
    End Sub
    Public Overrides Sub Paste()
        TargetView.Paste()
    End Sub

    Public Overrides Sub Refresh()
        Me.TargetView.Refresh()
    End Sub
    Public Overrides Sub Undo()
        Me.TargetView.Undo()
    End Sub

End Class
