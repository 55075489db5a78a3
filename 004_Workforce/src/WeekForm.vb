' Shows Week records in a form titled "Yeshuti" and delegates every overridden command to
' WeekView. A record passed to the constructor, or a new Week from AddNew, reaches the view
' through NotifyChange. InitializeView runs when the form loads. Both save commands play a sound
' and wait for it before closing or refreshing.
Imports Common
Imports Common.Business
Imports Framework.Gui

Friend NotInheritable Class WeekForm

    Public Sub New()
        MyBase.New()

        InitializeComponent()
        Me.Title = "Yeshuti"
        AddHandler Me.Load, AddressOf frmWeekLoad
    End Sub

    Public Sub New(ByVal target As Week)
        MyBase.New()

        InitializeComponent()
        Me.Title = "Yeshuti"

        WeekView.NotifyChange(Me, New ChangeEventArgs(New WeekEventArgs(target)))
        AddHandler Me.Load, AddressOf frmWeekLoad
    End Sub

    Private Sub frmWeekLoad(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Runs on Load, after any record from the constructor has already reached the view.
        Me.WeekView.InitializeView()

    End Sub

    Public Overrides Sub CloseForm()
        MyBase.Close()
    End Sub
    Public Overrides Sub AddNew()
        WeekView.NotifyChange(Me, New ChangeEventArgs( _
            New WeekEventArgs(New Week())))
    End Sub
    Public Overrides Sub Delete()
        WeekView.Delete()
    End Sub
    Public Overrides Sub Print()
        WeekView.Print()
    End Sub
    Public Overrides Sub Export()
        WeekView.Export()
    End Sub
    Public Overrides Sub SaveAndClose()
        WeekView.Save()
        My.Computer.Audio.Play(Resources2.GetStream2, AudioPlayMode.WaitToComplete)
        Me.CloseForm()
    End Sub
    Public Overrides Sub SaveAndRefresh()
        WeekView.Save()
        My.Computer.Audio.Play(Resources2.GetStream2, AudioPlayMode.WaitToComplete)
        ' Because Refresh is overridden, this reloads through WeekView after the save.
        Me.Refresh()
    End Sub

    Public Overrides Sub Cut()
        WeekView.Cut()
    End Sub
    Public Overrides Sub Copy()
        WeekView.Copy()
    End Sub
    Public Overrides Sub Paste()
        WeekView.Paste()
    End Sub

    Public Overrides Sub Refresh()
        Me.WeekView.Refresh()
    End Sub
    Public Overrides Sub Undo()
        Me.WeekView.Undo()
    End Sub

End Class
