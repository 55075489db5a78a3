' Edits VeteranType records in a form titled "Veteran Type", with VeteranTypeView1 doing all the
' record handling. Either constructor builds the controls first. The one given a record pushes it
' to the view through NotifyChange, and the Load handler then calls InitializeView. Each command
' override is a one-line forward to the view, except the two save commands, which play a blocking
' sound between Save and the close or refresh.
Imports Common
Imports Common.Business
Imports Framework.Gui

Friend NotInheritable Class VeteranTypeForm

    Public Sub New()
        MyBase.New()

        InitializeComponent()
        ' Both constructors set the same Title; keep them in step.
        Me.Title = "Veteran Type"
        AddHandler Me.Load, AddressOf FrmVeteranTypeLoad
    End Sub

    Public Sub New(ByVal target As VeteranType)
        MyBase.New()

        InitializeComponent()
        Me.Title = "Veteran Type"

        ' Sent after InitializeComponent and ahead of Load, so InitializeView meets a view that
        ' already holds this record.
        VeteranTypeView1.NotifyChange(Me, New ChangeEventArgs(New VeteranTypeEventArgs(target)))
        AddHandler Me.Load, AddressOf FrmVeteranTypeLoad
    End Sub

    Private Sub FrmVeteranTypeLoad(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.VeteranTypeView1.InitializeView()

    End Sub

    Public Overrides Sub CloseForm()
        MyBase.Close()
    End Sub
    Public Overrides Sub AddNew()
        VeteranTypeView1.NotifyChange(Me, New ChangeEventArgs( _
             New VeteranTypeEventArgs(New VeteranType())))
    End Sub
    Public Overrides Sub Delete()
        VeteranTypeView1.Delete()
    End Sub
    Public Overrides Sub MoveNext()
        VeteranTypeView1.MoveToNext()
    End Sub
    Public Overrides Sub MovePrevious()
        VeteranTypeView1.MoveToPrevious()
    End Sub
    Public Overrides Sub Print()
        VeteranTypeView1.Print()
    End Sub
    Public Overrides Sub Export()
        VeteranTypeView1.Export()
    End Sub
    Public Overrides Sub SaveAndClose()
        VeteranTypeView1.Save()
        My.Computer.Audio.Play(Resources2.GetStream2, AudioPlayMode.WaitToComplete)
        Me.CloseForm()
    End Sub
    Public Overrides Sub SaveAndRefresh()
        ' If Save throws, neither the sound nor the refresh happens.
        VeteranTypeView1.Save()
        My.Computer.Audio.Play(Resources2.GetStream2, AudioPlayMode.WaitToComplete)
        Me.Refresh()
    End Sub
    Public Overrides Sub Cut()
        VeteranTypeView1.Cut()
    End Sub
    Public Overrides Sub Copy()
        VeteranTypeView1.Copy()
    End Sub
    Public Overrides Sub Paste()
        VeteranTypeView1.Paste()
    End Sub

    Public Overrides Sub Refresh()
        Me.VeteranTypeView1.Refresh()
    End Sub
    Public Overrides Sub Undo()
        Me.VeteranTypeView1.Undo()
    End Sub

End Class
