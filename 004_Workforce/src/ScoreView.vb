' Shows a score record in a RecordFormBase window by forwarding its toolbar actions to the
' embedded ScoreView1 control. A record reaches the control through NotifyChange wrapped in
' ScoreEventArgs, from the constructor or as a new Score from AddNew, and the Load handler then
' runs InitializeView.
Imports Common
Imports Common.Business

Friend NotInheritable Class ScoreView
    Inherits RecordFormBase

#Region "Constructors"
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.
        MyBase.Title = "ScoreForm"
        AddHandler Me.Load, AddressOf OnLoad
    End Sub

    Public Sub New(ByVal pScore As Score)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.
        MyBase.Title = "ScoreForm"
        ' Hands the record over before Load fires, so it is already in place when OnLoad runs
        ' InitializeView.
        ScoreView1.NotifyChange(Me, New Framework.Gui.ChangeEventArgs(New ScoreEventArgs(pScore)))
        AddHandler Me.Load, AddressOf OnLoad
    End Sub
#End Region

#Region " OnLoad "
    Private Sub OnLoad(ByVal sender As Object, ByVal e As EventArgs)
        ScoreView1.InitializeView()
    End Sub
#End Region

#Region " Buttons "
    Public Overrides Sub CloseForm()
        Me.Close()
    End Sub

    Public Overrides Sub AddNew()
        ScoreView1.NotifyChange(Me, New Framework.Gui.ChangeEventArgs(New ScoreEventArgs(New Score)))
    End Sub

    Public Overrides Sub Delete()
        ScoreView1.Delete()
    End Sub

    Public Overrides Sub MoveNext()
        ScoreView1.MoveToNext()
    End Sub

    Public Overrides Sub MovePrevious()
        ScoreView1.MoveToPrevious()
    End Sub

    Public Overrides Sub Print()
        ScoreView1.Print()
    End Sub

    Public Overrides Sub Export()
        ScoreView1.Export()
    End Sub

    Public Overrides Sub SaveAndClose()
        ScoreView1.Save()
        ' WaitToComplete blocks this thread until the sound ends, so the form closes only after it
        ' finishes.
        My.Computer.Audio.Play(Resources2.GetStream2(), AudioPlayMode.WaitToComplete)
        Me.CloseForm()
    End Sub

    Public Overrides Sub SaveAndRefresh()
        ScoreView1.Save()
        My.Computer.Audio.Play(Resources2.GetStream2(), AudioPlayMode.WaitToComplete)
        ' Me.Refresh dispatches to the override below, so this refreshes ScoreView1.
        Me.Refresh()
    End Sub

    Public Overrides Sub Cut()
        ScoreView1.Cut()
    End Sub

    Public Overrides Sub Copy()
        ScoreView1.Copy()
    End Sub

    Public Overrides Sub Paste()
        ScoreView1.Paste()
    End Sub

    Public Overrides Sub Refresh()
        ScoreView1.Refresh()
    End Sub

    Public Overrides Sub Undo()
        ' The cast binds the call to the Undo that Framework.Gui.MDIControl declares; CType throws
        ' InvalidCastException if the control is not that type.
        CType(ScoreView1, Framework.Gui.MDIControl).Undo()
    End Sub
#End Region

End Class
