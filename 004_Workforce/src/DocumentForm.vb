''' <summary>
''' Holds a document view and relays the form's commands to it, apart from CloseForm, which closes
''' the form itself. A document passed to the constructor is sent to the view through NotifyChange,
''' wrapped in a DocumentEventArgs and then a ChangeEventArgs. AddNew sends a freshly built Document
''' the same way. The view's InitializeView is called from the Load handler. Each save command saves
''' through the view and waits for a sound to finish before closing or refreshing.
''' </summary>
Friend NotInheritable Class DocumentForm

#Region " Constructors "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
        'Add any initialization after the InitializeComponent() call

        Me.Title = "ThePng"
        AddHandler Me.Load, AddressOf DocumentForm_Load
    End Sub

    Public Sub New(ByVal document As Common.Business.Document)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        Me.Title = "ThePng"
        ' Sent before the Load handler is wired, so the document is in the view before it is
        ' initialized.
        Me.DocumentView1.NotifyChange(Me, New Framework.Gui.ChangeEventArgs(New Common.DocumentEventArgs(document)))
        AddHandler Me.Load, AddressOf DocumentForm_Load
    End Sub


#End Region

    Private Sub DocumentForm_Load(ByVal sender As Object, ByVal e As EventArgs)
        Me.DocumentView1.InitializeView()
    End Sub

    ''' <summary>
    ''' Close the document
    ''' </summary>
    Public Overrides Sub CloseForm()
        Me.Close()
    End Sub

    Public Overrides Sub AddNew()
        ' The view gets an empty Document through the same route as a document given to the
        ' constructor.
        Me.DocumentView1.NotifyChange(Me, New Framework.Gui.ChangeEventArgs(New Common.DocumentEventArgs(New Common.Business.Document)))
    End Sub

    Public Overloads Overrides Sub Delete()
        Me.DocumentView1.Delete()
    End Sub

    Public Overrides Sub MoveNext()
        Me.DocumentView1.MoveToNext()
    End Sub

    Public Overrides Sub MovePrevious()
        Me.DocumentView1.MoveToPrevious()
    End Sub

    Public Overrides Sub Print()
        Me.DocumentView1.Print()
    End Sub
    Public Overrides Sub Export()
        Me.DocumentView1.Export()
    End Sub

    Public Overrides Sub SaveAndClose()
        Me.DocumentView1.Save()
        ' Play with WaitToComplete holds the calling thread until the sound ends; an exception
        ' from Save skips both the sound and the close.
        My.Computer.Audio.Play(Resources2.GetStream2(), AudioPlayMode.WaitToComplete)
        Me.CloseForm()
    End Sub

    Public Overrides Sub SaveAndRefresh()
        Me.DocumentView1.Save()
        My.Computer.Audio.Play(Resources2.GetStream2(), AudioPlayMode.WaitToComplete)
        ' Because Refresh is overridden, this forwards to DocumentView1.Refresh.
        Me.Refresh()
    End Sub

    Public Overrides Sub Undo()
        Me.DocumentView1.Undo()
    End Sub
    Public Overrides Sub Cut()
        Me.DocumentView1.Cut()
    End Sub
    Public Overrides Sub Copy()
        Me.DocumentView1.Copy()
    End Sub
    Public Overrides Sub Paste()
        Me.DocumentView1.Paste()
    End Sub
    Public Overrides Sub Refresh()
        Me.DocumentView1.Refresh()
    End Sub
End Class
