' Wraps the StatusView1 control in a RecordFormBase window so that the form's commands act on a
' status record. A record arrives through NotifyChange inside StatusEventArgs, either from the
' constructor or as a new Status from AddNew. Once the form loads, InitializeView is called on the
' control.
Imports Common
Imports Common.Business

Friend NotInheritable Class StatusView
    Inherits RecordFormBase

#Region " Constructors "
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.
        MyBase.Title = "StatusForm"
        AddHandler Me.Load, AddressOf OnLoad
    End Sub

    Public Sub New(ByVal pStatus As Status)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.
        MyBase.Title = "StatusForm"
        ' This runs before the Load handler is attached and before Load fires, so InitializeView
        ' later sees the record already passed in.
        StatusView1.NotifyChange(Me, New Framework.Gui.ChangeEventArgs(New StatusEventArgs(pStatus)))
        AddHandler Me.Load, AddressOf OnLoad
    End Sub
#End Region

#Region " OnLoad "
    Private Sub OnLoad(ByVal sender As Object, ByVal e As EventArgs)
        StatusView1.InitializeView()
    End Sub
#End Region

#Region " Buttons "
    Public Overrides Sub CloseForm()
        Me.Close()
    End Sub

    Public Overrides Sub AddNew()
        ' Uses the same path as the constructor, but with a newly constructed Status.
        StatusView1.NotifyChange(Me, New Framework.Gui.ChangeEventArgs(New StatusEventArgs(New Status)))
    End Sub

    Public Overrides Sub Delete()
        StatusView1.Delete()
    End Sub

    Public Overrides Sub MoveNext()
        StatusView1.MoveToNext()
    End Sub

    Public Overrides Sub MovePrevious()
        StatusView1.MoveToPrevious()
    End Sub

    Public Overrides Sub Print()
        StatusView1.Print()
    End Sub

    Public Overrides Sub Export()
        StatusView1.Export()
    End Sub

    Public Overrides Sub SaveAndClose()
        StatusView1.Save()
        ' Playback is synchronous, so the close below waits for the sound from
        ' Resources2.GetStream2.
        My.Computer.Audio.Play(Resources2.GetStream2(), AudioPlayMode.WaitToComplete)
        Me.CloseForm()
    End Sub

    Public Overrides Sub SaveAndRefresh()
        StatusView1.Save()
        My.Computer.Audio.Play(Resources2.GetStream2(), AudioPlayMode.WaitToComplete)
        ' Because Refresh is overridden, this call reaches StatusView1.Refresh.
        Me.Refresh()
    End Sub

    Public Overrides Sub Cut()
        StatusView1.Cut()
    End Sub

    Public Overrides Sub Copy()
        StatusView1.Copy()
    End Sub

    Public Overrides Sub Paste()
        StatusView1.Paste()
    End Sub

    Public Overrides Sub Refresh()
        StatusView1.Refresh()
    End Sub

    Public Overrides Sub Undo()
        ' Casting selects the Undo declared by Framework.Gui.MDIControl; a control of another type
        ' makes CType throw.
        CType(StatusView1, Framework.Gui.MDIControl).Undo()
    End Sub
#End Region

End Class
