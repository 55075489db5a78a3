' Presents User records in a form titled "Subject" and passes every command it overrides straight
' to UserView. The record-taking constructor hands the User to the view through NotifyChange
' before the Load handler calls InitializeView. AddNew reuses that call with a new User.
' Clipboard, undo, navigation, print and export are plain pass-throughs.
Imports Common
Imports Common.Business
Imports Framework.Gui

Friend NotInheritable Class UserForm

    Public Sub New()
        MyBase.New()

        InitializeComponent()
        Me.Title = "Subject"
        AddHandler Me.Load, AddressOf FrmUserLoad
    End Sub

    Public Sub New(ByVal target As User)
        MyBase.New()

        InitializeComponent()
        Me.Title = "Subject"

        UserView.NotifyChange(Me, New ChangeEventArgs(New UserEventArgs(target)))
        AddHandler Me.Load, AddressOf FrmUserLoad
    End Sub

    Private Sub FrmUserLoad(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.UserView.InitializeView()

    End Sub

    Public Overrides Sub CloseForm()
        MyBase.Close()
    End Sub
    Public Overrides Sub AddNew()
        UserView.NotifyChange(Me, New ChangeEventArgs( _
            New UserEventArgs(New User())))
    End Sub
    Public Overrides Sub Delete()
        UserView.Delete()
    End Sub
    Public Overrides Sub MoveNext()
        UserView.MoveToNext()
    End Sub
    Public Overrides Sub MovePrevious()
        UserView.MoveToPrevious()
    End Sub
    Public Overrides Sub Print()
        UserView.Print()
    End Sub
    Public Overrides Sub Export()
        UserView.Export()
    End Sub
    Public Overrides Sub SaveAndClose()
        UserView.Save()
        ' WaitToComplete blocks this thread until the sound ends, so the form stays open until
        ' playback finishes.
        My.Computer.Audio.Play(Resources2.GetStream2, AudioPlayMode.WaitToComplete)
        Me.CloseForm()
    End Sub
    Public Overrides Sub SaveAndRefresh()
        UserView.Save()
        My.Computer.Audio.Play(Resources2.GetStream2, AudioPlayMode.WaitToComplete)
        ' Me.Refresh dispatches to the override below, so this reloads through UserView rather
        ' than only repainting.
        Me.Refresh()
    End Sub
    Public Overrides Sub Cut()
        UserView.Cut()
    End Sub
    Public Overrides Sub Copy()
        UserView.Copy()
    End Sub
    Public Overrides Sub Paste()
        UserView.Paste()
    End Sub

    Public Overrides Sub Refresh()
        Me.UserView.Refresh()
    End Sub
    Public Overrides Sub Undo()
        Me.UserView.Undo()
    End Sub

End Class
