Imports Common
Imports Common.Business

''' <summary>
''' Hosts a single SuccessionDetailView filling the form and forwards each command to it.
''' </summary>
Friend NotInheritable Class SuccessionView
    Inherits RecordFormBase

#Region " Constructors "
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.
        MyBase.textTitleBar = "SuccessionForm"
        AddHandler Me.Load, AddressOf OnLoad
    End Sub

    Public Sub New(ByVal pSuccession As Succession)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.
        MyBase.textTitleBar = "SuccessionForm"
        ' InitializeComponent has to come first because it creates SuccessionView1; the record is
        ' passed before the Load handler runs InitializeView.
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
    Public Overrides Sub CloseView()
        Me.Close()
    End Sub

    Public Overrides Sub AddNew()
        ' A blank Succession goes through the same NotifyChange path the constructor uses for a
        ' given one.
        SuccessionView1.NotifyChange(Me, New Framework.Gui.ChangeEventArgs(New SuccessionEventArgs(New Succession)))
    End Sub

    Public Overrides Sub Deleting()
        SuccessionView1.Delete()
    End Sub

    Public Overrides Sub NavigateNext()
        SuccessionView1.MoveToNext()
    End Sub

    Public Overrides Sub NavigatePrevious()
        SuccessionView1.MoveToPrevious()
    End Sub

    Public Overrides Sub Print()
        SuccessionView1.Print()
    End Sub

    Public Overrides Sub Export26()
        SuccessionView1.Export()
    End Sub

    Public Overrides Sub SaveAndClose()
        SuccessionView1.Save()
        ' Save comes before the sound and the close, so an exception from Save leaves the window
        ' open and silent.
        My.Computer.Audio.Play(Resources2.GetStream2(), AudioPlayMode.WaitToComplete)
        Me.CloseView()
    End Sub

    Public Overrides Sub SaveAndRefresh()
        SuccessionView1.Save()
        My.Computer.Audio.Play(Resources2.GetStream2(), AudioPlayMode.WaitToComplete)
        Me.Refresh()
    End Sub

    Public Overrides Sub Cut26()
        SuccessionView1.Cut()
    End Sub

    Public Overrides Sub Copy26()
        SuccessionView1.Copy()
    End Sub

    Public Overrides Sub Paste()
        SuccessionView1.Paste()
    End Sub

    Public Overrides Sub Refresh()
        SuccessionView1.Refresh()
    End Sub

    Public Overrides Sub Undo()
        CType(SuccessionView1, Framework.Gui.MDIControl).Undo()
    End Sub
#End Region

End Class
