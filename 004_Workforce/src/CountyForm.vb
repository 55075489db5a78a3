' Puts a county view inside a RecordFormBase window and forwards every toolbar-style command to
' that view. The constructor that takes a county passes it in through NotifyChange straight after
' InitializeComponent. The Load handler calls InitializeView only once the form starts loading.
' Saving plays a sound synchronously, then either closes the form or refreshes the view.
Imports Framework.Gui
Imports Common
Imports Common.Business

Partial Friend NotInheritable Class CountyForm
    Inherits RecordFormBase

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        Title = "County"

        AddHandler Me.Load, AddressOf CountyForm_Load

    End Sub

    Public Sub New(ByVal county As Common.Business.County)
        MyBase.New()
        InitializeComponent()
        Title = "County"

        ' The county record is passed into the view during construction, before Load triggers
        ' InitializeView.
        CountyView1.NotifyChange(Me, New ChangeEventArgs(New CountyEventArgs(county)))

        AddHandler Me.Load, AddressOf CountyForm_Load

    End Sub
    Private Sub CountyForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)
        CountyView1.InitializeView()
    End Sub
    Public Overrides Sub CloseForm()
        Me.Close()
    End Sub
    Public Overrides Sub AddNew()
        ' Adding a record means sending a fresh County through NotifyChange, the same route the
        ' constructor uses.
        CountyView1.NotifyChange(Me, New ChangeEventArgs(New CountyEventArgs(New Common.Business.County())))
    End Sub
    Public Overrides Sub Delete()
        CountyView1.Delete()
    End Sub

    Public Overrides Sub MoveNext()
        CountyView1.MoveToNext()
    End Sub
    Public Overrides Sub MovePrevious()
        CountyView1.MoveToPrevious()
    End Sub
    Public Overrides Sub Print()
        CountyView1.Print()
    End Sub
    Public Overrides Sub Export()
        CountyView1.Export()
    End Sub
    Public Overrides Sub SaveAndClose()
        CountyView1.Save()
        ' The blocking play mode keeps the form open until the sound has finished.
        My.Computer.Audio.Play(Resources2.GetStream2(), AudioPlayMode.WaitToComplete)
        CloseForm()
    End Sub
    Public Overrides Sub SaveAndRefresh()
        CountyView1.Save()
        My.Computer.Audio.Play(Resources2.GetStream2(), AudioPlayMode.WaitToComplete)
        Refresh()
    End Sub
    Public Overrides Sub Cut()
        CountyView1.Cut()
    End Sub
    Public Overrides Sub Copy()
        CountyView1.Copy()
    End Sub
    Public Overrides Sub Paste()
        CountyView1.Paste()
    End Sub
    ''' <summary>
    ''' Overriding Refresh sends any refresh of this form to the county view, and SaveAndRefresh
    ''' relies on that.
    ''' </summary>
    Public Overrides Sub Refresh()
        CountyView1.Refresh()
    End Sub
    Public Overrides Sub Undo()
        CountyView1.Undo()
    End Sub

End Class
