' Wraps the account type editor in a form, and every toolbar override delegates to
' AccountTypeView, so the form holds no record state of its own. Records enter the view through
' NotifyChange, either from the model constructor or from AddNew with a newly constructed
' AccountType. InitializeView waits until the Load event fires.
Imports Framework

Friend NotInheritable Class AccountTypeForm
    ''' <summary>
    ''' With no model, nothing is sent to the view during construction, so InitializeView on Load
    ''' works with whatever the view holds by itself.
    ''' </summary>
    Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        Title = "AccountType"
        'Add any initialization after the InitializeComponent() call

        AddHandler Load, AddressOf AccountTypeForm_Load
    End Sub
    Sub New(ByVal [model] As Common.Business.AccountType)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
        Title = "AccountType"

        'Add any initialization after the InitializeComponent() call

        AccountTypeView.NotifyChange(Me, New Framework.Gui.ChangeEventArgs(New Common.AccountTypeEventArgs([model])))
        AddHandler Load, AddressOf AccountTypeForm_Load
    End Sub

#Region " Event Handlers "

    Private Sub AccountTypeForm_Load(ByVal sender As Object, ByVal e As System.EventArgs)
        AccountTypeView.InitializeView()
    End Sub
#End Region


#Region " Toolbar Handling "

    Public Overrides Sub CloseForm()
        MyBase.Close()
    End Sub

    ''' <summary>
    ''' Goes through the same notification path as the model constructor, staying within this form
    ''' rather than opening another.
    ''' </summary>
    Public Overrides Sub AddNew()
        AccountTypeView.NotifyChange(Me, New Framework.Gui.ChangeEventArgs(New Common.AccountTypeEventArgs(New Common.Business.AccountType)))
    End Sub

    Public Overrides Sub Delete()
        AccountTypeView.Delete()
    End Sub

    Public Overrides Sub MoveNext()
        AccountTypeView.MoveToNext()
    End Sub

    Public Overrides Sub MovePrevious()
        AccountTypeView.MoveToPrevious()
    End Sub

    Public Overrides Sub Print()
        AccountTypeView.Print()
    End Sub

    Public Overrides Sub Export()
        AccountTypeView.Export()
    End Sub

    Public Overrides Sub SaveAndClose()
        AccountTypeView.Save()
        My.Computer.Audio.Play(Resources2.GetStream2(), AudioPlayMode.WaitToComplete)
        CloseForm()
    End Sub

    Public Overrides Sub SaveAndRefresh()
        AccountTypeView.Save()
        My.Computer.Audio.Play(Resources2.GetStream2(), AudioPlayMode.WaitToComplete)
        ' Calls this class's Refresh override, so AccountTypeView.Refresh runs after the save and
        ' the sound.
        Refresh()
    End Sub

    Public Overrides Sub Cut()
        AccountTypeView.Cut()
    End Sub

    Public Overrides Sub Copy()
        AccountTypeView.Copy()
    End Sub

    Public Overrides Sub Paste()
        AccountTypeView.Paste()
    End Sub

    Public Overrides Sub Refresh()
        AccountTypeView.Refresh()
    End Sub

    Public Overrides Sub Undo()
        AccountTypeView.Undo()
    End Sub
#End Region

End Class
