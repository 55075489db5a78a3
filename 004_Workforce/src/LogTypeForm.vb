' Hosts a single LogTypeView and turns the record commands from RecordFormBase into calls on it,
' so the form holds no record state of its own. A record passed to the constructor is pushed to
' the view through NotifyChange before the form loads, and the Load handler then calls
' InitializeView. Both save commands save through the view, play a sound until it finishes, and
' then either close the form or refresh the view.
Imports Framework.Gui
Imports Common
Imports Common.Business

Friend NotInheritable Class LogTypeForm
    Inherits RecordFormBase

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

#Region " TEMP "
        Me.Text = "LogTypeForm"
#End Region

    End Sub

    Public Sub New(ByVal obj As LogType)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

#Region " TEMP "
        Me.Text = "LogTypeForm"
#End Region

        ' This runs before Load, so the view already has this record when InitializeView is
        ' called.
        LogTypeView1.NotifyChange(Me, New ChangeEventArgs(New LogTypeEventArgs(obj)))

    End Sub

#End Region

    ''' <summary>
    ''' Handles the form's own Load event, not an event raised by the view.
    ''' </summary>
    Private Sub LogTypeView1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LogTypeView1.InitializeView()
    End Sub

#Region " FORM PROCEDURES IMPLEMENTATION "

    Public Overrides Sub CloseForm()
        MyBase.Close()
    End Sub

    Public Overrides Sub AddNew()
        Me.LogTypeView1.NotifyChange(Me, New ChangeEventArgs(New LogTypeEventArgs(New LogType())))
    End Sub

    Public Overrides Sub Delete()
        Me.LogTypeView1.Delete()
    End Sub

    Public Overrides Sub MoveNext()
        Me.LogTypeView1.MoveToNext()
    End Sub

    Public Overrides Sub MovePrevious()
        Me.LogTypeView1.MoveToPrevious()
    End Sub

    Public Overrides Sub Print()
        Me.LogTypeView1.Print()
    End Sub

    Public Overrides Sub Export()
        Me.LogTypeView1.Export()
    End Sub

    Public Overrides Sub SaveAndClose()
        Me.LogTypeView1.Save()
        ' WaitToComplete blocks until the sound ends, so the form closes only after playback.
        My.Computer.Audio.Play(Resources2.GetStream2(), AudioPlayMode.WaitToComplete)
        CloseForm()
    End Sub

    Public Overrides Sub SaveAndRefresh()
        Me.LogTypeView1.Save()
        My.Computer.Audio.Play(Resources2.GetStream2(), AudioPlayMode.WaitToComplete)
        Refresh()
    End Sub

    Public Overrides Sub Cut()
        Me.LogTypeView1.Cut()
    End Sub

    Public Overrides Sub Copy()
        Me.LogTypeView1.Copy()
    End Sub

    Public Overrides Sub Paste()
        Me.LogTypeView1.Paste()
    End Sub

    Public Overrides Sub Refresh()
        Me.LogTypeView1.Refresh()
    End Sub

    Public Overrides Sub Undo()
        Me.LogTypeView1.Undo()
    End Sub

#End Region

End Class
