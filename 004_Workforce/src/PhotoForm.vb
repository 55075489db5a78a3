' Connects a PhotoView to the generic record commands of RecordFormBase, passing each one straight
' through to the view. An initial Photo given to the constructor reaches the view through
' NotifyChange, and InitializeView runs later when the form loads. SaveAndClose and SaveAndRefresh
' share one sequence: save through the view, play a sound and wait for it, then close or refresh.
Imports Framework.Gui
Imports Common
Imports Common.Business

Friend NotInheritable Class PhotoForm
    Inherits RecordFormBase

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

#Region " TEMP "
        ' Both constructors set the same caption after InitializeComponent.
        Me.Text = "PhotoForm"
#End Region

    End Sub

    Public Sub New(ByVal obj As Photo)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

#Region " TEMP "
        Me.Text = "PhotoForm"
#End Region

        PhotoView1.NotifyChange(Me, New ChangeEventArgs(New PhotoEventArgs(obj)))

    End Sub

#End Region

    ''' <summary>
    ''' Despite its name, this handles the form's Load, which fires after either constructor has
    ''' finished.
    ''' </summary>
    Private Sub PhotoView1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        PhotoView1.InitializeView()
    End Sub

#Region " FORM PROCEDURES IMPLEMENTATION "

    Public Overrides Sub CloseForm()
        MyBase.Close()
    End Sub

    Public Overrides Sub AddNew()
        Me.PhotoView1.NotifyChange(Me, New ChangeEventArgs(New PhotoEventArgs(New Photo())))
    End Sub

    Public Overrides Sub Delete()
        Me.PhotoView1.Delete()
    End Sub

    Public Overrides Sub MoveNext()
        Me.PhotoView1.MoveToNext()
    End Sub

    Public Overrides Sub MovePrevious()
        Me.PhotoView1.MoveToPrevious()
    End Sub

    Public Overrides Sub Print()
        Me.PhotoView1.Print()
    End Sub

    Public Overrides Sub Export()
        Me.PhotoView1.Export()
    End Sub

    Public Overrides Sub SaveAndClose()
        Me.PhotoView1.Save()
        ' The call returns only when the sound has played, which delays the close.
        My.Computer.Audio.Play(Resources2.GetStream2(), AudioPlayMode.WaitToComplete)
        CloseForm()
    End Sub

    Public Overrides Sub SaveAndRefresh()
        Me.PhotoView1.Save()
        My.Computer.Audio.Play(Resources2.GetStream2(), AudioPlayMode.WaitToComplete)
        Refresh()
    End Sub

    Public Overrides Sub Cut()
        Me.PhotoView1.Cut()
    End Sub

    Public Overrides Sub Copy()
        Me.PhotoView1.Copy()
    End Sub

    Public Overrides Sub Paste()
        Me.PhotoView1.Paste()
    End Sub

    Public Overrides Sub Refresh()
        Me.PhotoView1.Refresh()
    End Sub

    Public Overrides Sub Undo()
        Me.PhotoView1.Undo()
    End Sub

#End Region

End Class
