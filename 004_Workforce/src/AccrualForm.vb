' Serves as the accrual editing window and delegates each toolbar command to AccrualView. A model
' given to the constructor is sent to the view before Load, and the Load handler then has the view
' initialize itself. AddNew sends a newly constructed Accrual the same way.
Imports Framework

Friend NotInheritable Class AccrualForm
    Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        Title = "Accrual"

        'Add any initialization after the InitializeComponent() call

        AddHandler Load, AddressOf AccrualForm_Load
    End Sub
    ''' <summary>
    ''' Order matters here: NotifyChange runs inside the constructor and InitializeView only on
    ''' Load, so the view receives the accrual before it initializes.
    ''' </summary>
    Sub New(ByVal [model] As Common.Business.Accrual)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
        Title = "Accrual"

        'Add any initialization after the InitializeComponent() call

        AccrualView.NotifyChange(Me, New Framework.Gui.ChangeEventArgs(New Common.AccrualEventArgs([model])))
        AddHandler Load, AddressOf AccrualForm_Load
    End Sub

#Region " Event Handlers "

    Private Sub AccrualForm_Load(ByVal sender As Object, ByVal e As System.EventArgs)
        AccrualView.InitializeView()
    End Sub
#End Region


#Region " Toolbar Handling "

    Public Overrides Sub CloseForm()
        MyBase.Close()
    End Sub

    Public Overrides Sub AddNew()
        AccrualView.NotifyChange(Me, New Framework.Gui.ChangeEventArgs(New Common.AccrualEventArgs(New Common.Business.Accrual)))
    End Sub

    Public Overrides Sub Delete()
        AccrualView.Delete()
    End Sub

    Public Overrides Sub MoveNext()
        AccrualView.MoveToNext()
    End Sub

    Public Overrides Sub MovePrevious()
        AccrualView.MoveToPrevious()
    End Sub

    Public Overrides Sub Print()
        AccrualView.Print()
    End Sub

    Public Overrides Sub Export()
        AccrualView.Export()
    End Sub

    Public Overrides Sub SaveAndClose()
        AccrualView.Save()
        ' Plays the sound returned by Resources2.GetStream2 synchronously and holds the thread
        ' until it ends, and only then does CloseForm run.
        My.Computer.Audio.Play(Resources2.GetStream2(), AudioPlayMode.WaitToComplete)
        CloseForm()
    End Sub

    Public Overrides Sub SaveAndRefresh()
        AccrualView.Save()
        My.Computer.Audio.Play(Resources2.GetStream2(), AudioPlayMode.WaitToComplete)
        Refresh()
    End Sub

    Public Overrides Sub Cut()
        AccrualView.Cut()
    End Sub

    Public Overrides Sub Copy()
        AccrualView.Copy()
    End Sub

    Public Overrides Sub Paste()
        AccrualView.Paste()
    End Sub

    Public Overrides Sub Refresh()
        AccrualView.Refresh()
    End Sub

    ''' <summary>
    ''' Undo, like Cut, Copy and Paste, is left entirely to AccrualView, and the form adds no
    ''' behaviour of its own.
    ''' </summary>
    Public Overrides Sub Undo()
        AccrualView.Undo()
    End Sub
#End Region

End Class
