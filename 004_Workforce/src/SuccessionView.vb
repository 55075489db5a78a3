' Presents a succession record in a RecordFormBase window, where nearly every command just calls
' the matching member of SuccessionView1. Only CloseForm acts on the form itself. Both
' constructors set the title and attach OnLoad; the one taking a Succession also passes that
' record to the control through NotifyChange in SuccessionEventArgs. When the form loads, the
' control's InitializeView runs after any such record has arrived.
Imports Common
Imports Common.Business

Friend NotInheritable Class SuccessionView
    Inherits RecordFormBase

#Region " Constructors "
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.
        MyBase.Title = "SuccessionForm"
        AddHandler Me.Load, AddressOf OnLoad
    End Sub

    Public Sub New(ByVal pSuccession As Succession)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.
        MyBase.Title = "SuccessionForm"
        ' The record must be delivered before Load, because InitializeView only runs from the Load
        ' handler.
        SuccessionView1.NotifyChange(Me, New Framework.Gui.ChangeEventArgs(New SuccessionEventArgs(pSuccession)))
        AddHandler Me.Load, AddressOf OnLoad
    End Sub
#End Region

#Region " OnLoad "
    Private Sub OnLoad(ByVal sender As Object, ByVal e As EventArgs)
        SuccessionView1.InitializeView()
    End Sub
#End Region

#Region " Buttons "
    Public Overrides Sub CloseForm()
        Me.Close()
    End Sub

    Public Overrides Sub AddNew()
        ' Sends a newly constructed Succession down the constructor's NotifyChange path.
        SuccessionView1.NotifyChange(Me, New Framework.Gui.ChangeEventArgs(New SuccessionEventArgs(New Succession)))
    End Sub

    Public Overrides Sub Delete()
        SuccessionView1.Delete()
    End Sub

    Public Overrides Sub MoveNext()
        SuccessionView1.MoveToNext()
    End Sub

    Public Overrides Sub MovePrevious()
        SuccessionView1.MoveToPrevious()
    End Sub

    Public Overrides Sub Print()
        SuccessionView1.Print()
    End Sub

    Public Overrides Sub Export()
        SuccessionView1.Export()
    End Sub

    Public Overrides Sub SaveAndClose()
        SuccessionView1.Save()
        ' With AudioPlayMode.WaitToComplete the save, the sound and the close happen strictly in
        ' that order on this thread.
        My.Computer.Audio.Play(Resources2.GetStream2(), AudioPlayMode.WaitToComplete)
        Me.CloseForm()
    End Sub

    Public Overrides Sub SaveAndRefresh()
        SuccessionView1.Save()
        My.Computer.Audio.Play(Resources2.GetStream2(), AudioPlayMode.WaitToComplete)
        ' Resolves to the Refresh override below, which forwards to SuccessionView1.
        Me.Refresh()
    End Sub

    Public Overrides Sub Cut()
        SuccessionView1.Cut()
    End Sub

    Public Overrides Sub Copy()
        SuccessionView1.Copy()
    End Sub

    Public Overrides Sub Paste()
        SuccessionView1.Paste()
    End Sub

    Public Overrides Sub Refresh()
        SuccessionView1.Refresh()
    End Sub

    Public Overrides Sub Undo()
        ' The cast makes the call use the Undo declared on Framework.Gui.MDIControl; CType throws
        ' InvalidCastException if the control does not derive from it.
        CType(SuccessionView1, Framework.Gui.MDIControl).Undo()
    End Sub
#End Region

End Class
