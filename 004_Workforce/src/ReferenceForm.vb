' Forwards most command overrides (navigation, editing, clipboard, printing, saving) to the form's
' View. Both constructors hook Load so View.InitializeView runs when the form loads, and the
' Reference overload first passes that item to the View through NotifyChange.
Imports Framework
Imports Framework.Gui
Imports Common
Imports Common.Business

Friend NotInheritable Class ReferenceForm

#Region " Constructor "

    Public Sub New()
        InitializeComponent()
        Title = "ReferenceView"
        AddHandler Me.Load, AddressOf ReferenceForm_Load
    End Sub

    Public Sub New(ByVal referenceItem As Reference)
        InitializeComponent()
        Title = "ReferenceView"
        ' Runs in the constructor, before Load fires and InitializeView is called.
        View.NotifyChange(Me, New ChangeEventArgs(New ReferenceEventArgs(referenceItem)))
        AddHandler Me.Load, AddressOf ReferenceForm_Load
    End Sub

#End Region

#Region " Private methods "

    Private Sub ReferenceForm_Load(ByVal sender As Object, ByVal e As System.EventArgs)
        View.InitializeView()
    End Sub

#End Region

#Region " Protected methods "

    Public Overrides Sub CloseForm()
        Me.Close()
    End Sub

    Public Overrides Sub AddNew()
        ' A blank Reference goes through the same notification path the constructor uses.
        View.NotifyChange(Me, New ChangeEventArgs(New ReferenceEventArgs(New Reference)))
    End Sub
    Public Overrides Sub Delete()
        View.Delete()
    End Sub
    Public Overrides Sub MoveNext()
        View.MoveToNext()
    End Sub
    Public Overrides Sub MovePrevious()
        View.MoveToPrevious()
    End Sub
    Public Overrides Sub Print()
        View.Print()
    End Sub
    Public Overrides Sub Export()
        View.Export()
    End Sub
    Public Overrides Sub SaveAndClose()
        View.Save()
        ' WaitToComplete blocks until the sound ends, so closing waits for it.
        My.Computer.Audio.Play(Resources2.GetStream2(), AudioPlayMode.WaitToComplete)
        CloseForm()
    End Sub
    Public Overrides Sub SaveAndRefresh()
        View.Save()
        My.Computer.Audio.Play(Resources2.GetStream2(), AudioPlayMode.WaitToComplete)
        ' Calls this form's own Refresh override, which forwards to View.Refresh.
        Refresh()
    End Sub
    Public Overrides Sub Cut()
        View.Cut()
    End Sub
    Public Overrides Sub Copy()
        View.Copy()
    End Sub
    Public Overrides Sub Paste()
        View.Paste()
    End Sub
    Public Overrides Sub Refresh()
        View.Refresh()
    End Sub
    Public Overrides Sub Undo()
        ' The cast throws unless View is an MDIControl.
        CType(View, MDIControl).Undo()
    End Sub

#End Region

End Class
