' Provides the annual leave window, a thin shell whose toolbar overrides call the matching
' AnnualView methods. Annual records reach the view through NotifyChange, from the constructor or
' from AddNew. The view is initialized only when Load fires.
Imports Framework

Friend NotInheritable Class AnnualForm
    Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        Title = "Annual Leave"
        'Add any initialization after the InitializeComponent() call

        AddHandler Load, AddressOf AnnualForm_Load
    End Sub
    ''' <summary>
    ''' Because NotifyChange runs before the form can load, the Annual passed here is already in the
    ''' view by the time InitializeView is called.
    ''' </summary>
    Sub New(ByVal [model] As Common.Business.Annual)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
        Title = "Annual Leave"

        'Add any initialization after the InitializeComponent() call

        AnnualView.NotifyChange(Me, New Framework.Gui.ChangeEventArgs(New Common.AnnualEventArgs([model])))
        AddHandler Load, AddressOf AnnualForm_Load
    End Sub

#Region " Event Handlers "

    Private Sub AnnualForm_Load(ByVal sender As Object, ByVal e As System.EventArgs)
        AnnualView.InitializeView()
    End Sub
#End Region


#Region " Toolbar Handling "

    ''' <summary>
    ''' Closes through the base class's Close, and SaveAndClose also ends here after saving.
    ''' </summary>
    Public Overrides Sub CloseForm()
        MyBase.Close()
    End Sub

    Public Overrides Sub AddNew()
        AnnualView.NotifyChange(Me, New Framework.Gui.ChangeEventArgs(New Common.AnnualEventArgs(New Common.Business.Annual)))
    End Sub

    Public Overrides Sub Delete()
        AnnualView.Delete()
    End Sub

    Public Overrides Sub MoveNext()
        AnnualView.MoveToNext()
    End Sub

    ''' <summary>
    ''' MovePrevious and MoveNext map onto the view's MoveToPrevious and MoveToNext, and the form
    ''' does no bounds checking of its own.
    ''' </summary>
    Public Overrides Sub MovePrevious()
        AnnualView.MoveToPrevious()
    End Sub

    Public Overrides Sub Print()
        AnnualView.Print()
    End Sub

    Public Overrides Sub Export()
        AnnualView.Export()
    End Sub

    Public Overrides Sub SaveAndClose()
        AnnualView.Save()
        My.Computer.Audio.Play(Resources2.GetStream2(), AudioPlayMode.WaitToComplete)
        CloseForm()
    End Sub

    Public Overrides Sub SaveAndRefresh()
        AnnualView.Save()
        ' Blocks until the sound ends, so Refresh below runs only after playback, and both save
        ' overrides keep this order.
        My.Computer.Audio.Play(Resources2.GetStream2(), AudioPlayMode.WaitToComplete)
        Refresh()
    End Sub

    Public Overrides Sub Cut()
        AnnualView.Cut()
    End Sub

    Public Overrides Sub Copy()
        AnnualView.Copy()
    End Sub

    Public Overrides Sub Paste()
        AnnualView.Paste()
    End Sub

    Public Overrides Sub Refresh()
        AnnualView.Refresh()
    End Sub

    Public Overrides Sub Undo()
        AnnualView.Undo()
    End Sub
#End Region
End Class
