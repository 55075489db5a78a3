Imports Common
Imports Common.Business

''' <summary>
''' Hosts a single ReviewForm2 filling the form and hands every command to it.
''' </summary>
Friend NotInheritable Class ReviewForm
    Inherits RecordFormBase

#Region " Constructors "
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.
        Title = "Review"
        AddHandler Me.Load, AddressOf ReviewForm_Load
    End Sub

    Public Sub New(ByVal pReview As Review)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.
        Title = "Review"
        ReviewView1.NotifyChange(Me, New Framework.Gui.ChangeEventArgs(New ReviewEventArgs(pReview)))
        AddHandler Me.Load, AddressOf ReviewForm_Load
    End Sub
#End Region

#Region " Load "
    Private Sub ReviewForm_Load(ByVal sender As Object, ByVal e As EventArgs)
        ReviewView1.InitializeView()
    End Sub
#End Region

#Region " Buttons "
    Public Overrides Sub CloseForm()
        Me.Close()
    End Sub

    Public Overrides Sub AddNew()
        ReviewView1.NotifyChange(Me, New Framework.Gui.ChangeEventArgs(New ReviewEventArgs(New Review)))
    End Sub

    Public Overrides Sub Delete()
        ReviewView1.Delete()
    End Sub

    Public Overrides Sub MoveNext()
        ReviewView1.MoveToNext()
    End Sub

    Public Overrides Sub MovePrevious()
        ReviewView1.MoveToPrevious()
    End Sub

    Public Overrides Sub Print()
        ReviewView1.Print()
    End Sub

    Public Overrides Sub Export()
        ReviewView1.Export()
    End Sub

    Public Overrides Sub SaveAndClose()
        ReviewView1.Save()
        My.Computer.Audio.Play(Resources2.GetStream2(), AudioPlayMode.WaitToComplete)
        Me.CloseForm()
    End Sub

    Public Overrides Sub SaveAndRefresh()
        ReviewView1.Save()
        My.Computer.Audio.Play(Resources2.GetStream2(), AudioPlayMode.WaitToComplete)
        Me.Refresh()
    End Sub

    Public Overrides Sub Cut()
        ReviewView1.Cut()
    End Sub

    Public Overrides Sub Copy()
        ReviewView1.Copy()
    End Sub

    Public Overrides Sub Paste()
        ReviewView1.Paste()
    End Sub

    Public Overrides Sub Refresh()
        ReviewView1.Refresh()
    End Sub

    Public Overrides Sub Undo()
        ReviewView1.Undo()
    End Sub
#End Region

End Class
