' A record window for one WeekDay that hands each command to CurrentView. The day-taking
' constructor pushes that day into the view through NotifyChange before the form loads. Load then
' calls InitializeView. The save commands play a sound to completion before closing or refreshing.
Partial Friend NotInheritable Class WeekDayForm : Inherits RecordFormBase

#Region " Windows Form Designer generated code "


    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        Title = "WeekDayView"
        AddHandler Load, AddressOf WeekDayForm_Load
    End Sub

    Public Sub New(ByVal day As Common.Business.WeekDay)
        MyBase.New()
        InitializeComponent()
        Title = "WeekDayView"
        ' The day reaches the view before Load, so the InitializeView call on Load works with it.
        Me.CurrentView.NotifyChange(Me, New Framework.Gui.ChangeEventArgs(New Common.WeekDayEventArgs(day)))
        AddHandler Load, AddressOf WeekDayForm_Load
    End Sub

#End Region

    Private Sub WeekDayForm_Load(ByVal sender As Object, ByVal e As System.EventArgs)
        CurrentView.InitializeView()

    End Sub

    Public Overrides Sub CloseForm()
        Me.Close()
    End Sub

    Public Overrides Sub AddNew()
        ' Adding a record means notifying the view with a fresh, empty WeekDay.
        Me.CurrentView.NotifyChange(Me, New Framework.Gui.ChangeEventArgs(New Common.WeekDayEventArgs(New Common.Business.WeekDay)))
    End Sub

    Public Overrides Sub Delete()
        CurrentView.Delete()
    End Sub

    Public Overrides Sub MoveNext()
        CurrentView.MoveToNext()
    End Sub

    Public Overrides Sub MovePrevious()
        CurrentView.MoveToPrevious()
    End Sub

    Public Overrides Sub Print()
        CurrentView.Print()
    End Sub

    Public Overrides Sub Export()
        CurrentView.Export()
    End Sub

    Public Overrides Sub SaveAndClose()
        CurrentView.Save()
        ' WaitToComplete blocks until the sound ends, so the form closes only afterwards.
        My.Computer.Audio.Play(Resources2.GetStream2(), AudioPlayMode.WaitToComplete)
        CloseForm()
    End Sub

    Public Overrides Sub SaveAndRefresh()
        CurrentView.Save()
        My.Computer.Audio.Play(Resources2.GetStream2(), AudioPlayMode.WaitToComplete)
        ' This calls the Refresh override below, which passes the refresh on to CurrentView.
        Me.Refresh()
    End Sub

    Public Overrides Sub Cut()
        CurrentView.Cut()
    End Sub

    Public Overrides Sub Copy()
        CurrentView.Copy()
    End Sub

    Public Overrides Sub Paste()
        CurrentView.Paste()
    End Sub

    Public Overrides Sub Refresh()
        CurrentView.Refresh()
    End Sub

    Public Overrides Sub Undo()
        Me.CurrentView.Undo()
    End Sub


End Class
