' Wraps a day view in a RecordFormBase window and forwards the record commands to it. A day passed
' to the constructor is handed to the view through NotifyChange, and InitializeView waits for the
' form's Load event. Unlike the country and county forms, this one doesn't override MoveNext or
' MovePrevious, so those keep RecordFormBase's behaviour.
Imports Framework.Gui
Imports Common
Imports Common.Business

Partial Friend NotInheritable Class DayForm
    Inherits RecordFormBase

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        Title = "Day"

        AddHandler Me.Load, AddressOf DayForm_Load

    End Sub

    Public Sub New(ByVal _day As Common.Business.Day)
        MyBase.New()
        InitializeComponent()
        Title = "Day"

        ' The day reaches the view during construction, before Load calls InitializeView.
        DayView1.NotifyChange(Me, New ChangeEventArgs(New DayEventArgs(_day)))

        AddHandler Me.Load, AddressOf DayForm_Load

    End Sub
    Private Sub DayForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)
        DayView1.InitializeView()
    End Sub
    Public Overrides Sub CloseForm()
        Me.Close()
    End Sub
    Public Overrides Sub AddNew()
        ' A new blank Day goes through NotifyChange, the same path the constructor uses.
        DayView1.NotifyChange(Me, New ChangeEventArgs(New DayEventArgs(New Common.Business.Day())))
    End Sub
    Public Overrides Sub Delete()
        DayView1.Delete()
    End Sub

    Public Overrides Sub Print()
        DayView1.Print()
    End Sub
    Public Overrides Sub Export()
        DayView1.Export()
    End Sub
    Public Overrides Sub SaveAndClose()
        DayView1.Save()
        ' Playback blocks until it is done, and only then does the form close.
        My.Computer.Audio.Play(Resources2.GetStream2(), AudioPlayMode.WaitToComplete)
        CloseForm()
    End Sub
    Public Overrides Sub SaveAndRefresh()
        DayView1.Save()
        My.Computer.Audio.Play(Resources2.GetStream2(), AudioPlayMode.WaitToComplete)
        Refresh()
    End Sub
    Public Overrides Sub Cut()
        DayView1.Cut()
    End Sub
    Public Overrides Sub Copy()
        DayView1.Copy()
    End Sub
    Public Overrides Sub Paste()
        DayView1.Paste()
    End Sub
    ''' <summary>
    ''' The override sends every refresh of this form to the day view, including the one after
    ''' saving.
    ''' </summary>
    Public Overrides Sub Refresh()
        DayView1.Refresh()
    End Sub
    Public Overrides Sub Undo()
        DayView1.Undo()
    End Sub

End Class
