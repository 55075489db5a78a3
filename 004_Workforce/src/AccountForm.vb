' Presents an editor for a single account, and every toolbar command is passed straight to
' AccountView, which owns the record and does the work. A record given to the constructor, or a
' newly constructed one from AddNew, reaches the view through NotifyChange wrapped in
' ChangeEventArgs. The view's InitializeView runs once the form's Load event fires.
Imports Framework

Friend NotInheritable Class AccountForm
    Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        Title = "Account"
        'Add any initialization after the InitializeComponent() call

        AddHandler Load, AddressOf AccountForm_Load
    End Sub

    ''' <summary>
    ''' Hands the model to AccountView during construction, so the view already holds it when the
    ''' Load handler attached below calls InitializeView.
    ''' </summary>
    Sub New(ByVal [model] As Common.Business.Account)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
        Title = "Account"

        'Add any initialization after the InitializeComponent() call


        AccountView.NotifyChange(Me, New Framework.Gui.ChangeEventArgs(New Common.AccountEventArgs([model])))
        AddHandler Load, AddressOf AccountForm_Load
    End Sub

#Region " Event Handlers "

    Private Sub AccountForm_Load(ByVal sender As Object, ByVal e As System.EventArgs)
        AccountView.InitializeView()
    End Sub
#End Region


#Region " Toolbar Handling "

    Public Overrides Sub CloseForm()
        MyBase.Close()
    End Sub

    Public Overrides Sub AddNew()
        AccountView.NotifyChange(Me, New Framework.Gui.ChangeEventArgs(New Common.AccountEventArgs(New Common.Business.Account)))
    End Sub

    Public Overrides Sub Delete()
        AccountView.Delete()
    End Sub

    Public Overrides Sub MoveNext()
        AccountView.MoveToNext()
    End Sub

    Public Overrides Sub MovePrevious()
        AccountView.MoveToPrevious()
    End Sub

    Public Overrides Sub Print()
        AccountView.Print()
    End Sub

    Public Overrides Sub Export()
        AccountView.Export()
    End Sub

    Public Overrides Sub SaveAndClose()
        AccountView.Save()
        ' WaitToComplete makes this call block until the sound finishes, so the form closes only
        ' after Save has returned and playback has ended.
        My.Computer.Audio.Play(Resources2.GetStream2(), AudioPlayMode.WaitToComplete)
        CloseForm()
    End Sub

    Public Overrides Sub SaveAndRefresh()
        AccountView.Save()
        My.Computer.Audio.Play(Resources2.GetStream2(), AudioPlayMode.WaitToComplete)
        Refresh()
    End Sub

    Public Overrides Sub Cut()
        AccountView.Cut()
    End Sub

    Public Overrides Sub Copy()
        AccountView.Copy()
    End Sub

    Public Overrides Sub Paste()
        AccountView.Paste()
    End Sub

    ''' <summary>
    ''' SaveAndRefresh calls this override, so changing it also changes what follows a save.
    ''' </summary>
    Public Overrides Sub Refresh()
        AccountView.Refresh()
    End Sub

    Public Overrides Sub Undo()
        AccountView.Undo()
    End Sub
#End Region

End Class
