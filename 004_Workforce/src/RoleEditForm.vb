Imports Common
Imports Common.Business

''' <summary>
''' Hosts a single RoleDetailView filling the form and hands every command to it.
''' </summary>
Friend NotInheritable Class RoleEditForm
    Inherits RecordFormBase

#Region " Constructors "
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.
        Title = "Role"
        AddHandler Me.Load, AddressOf RoleEditForm_Load
    End Sub

    Public Sub New(ByVal pRole As Role)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.
        Title = "Role"
        RoleView1.NotifyChange(Me, New Framework.Gui.ChangeEventArgs(New RoleEventArgs(pRole)))
        AddHandler Me.Load, AddressOf RoleEditForm_Load
    End Sub
#End Region

#Region " Load "
    Private Sub RoleEditForm_Load(ByVal sender As Object, ByVal e As EventArgs)
        RoleView1.InitializeView()
    End Sub
#End Region

#Region " Buttons "
    Public Overrides Sub CloseForm()
        Me.Close()
    End Sub

    Public Overrides Sub AddNew()
        RoleView1.NotifyChange(Me, New Framework.Gui.ChangeEventArgs(New RoleEventArgs(New Role)))
    End Sub

    Public Overrides Sub Delete()
        RoleView1.Delete()
    End Sub

    Public Overrides Sub MoveNext()
        RoleView1.MoveToNext()
    End Sub

    Public Overrides Sub MovePrevious()
        RoleView1.MoveToPrevious()
    End Sub

    Public Overrides Sub Print()
        RoleView1.Print()
    End Sub

    Public Overrides Sub Export()
        RoleView1.Export()
    End Sub

    Public Overrides Sub SaveAndClose()
        RoleView1.Save()
        My.Computer.Audio.Play(Resources2.GetStream2(), AudioPlayMode.WaitToComplete)
        Me.CloseForm()
    End Sub

    Public Overrides Sub SaveAndRefresh()
        RoleView1.Save()
        My.Computer.Audio.Play(Resources2.GetStream2(), AudioPlayMode.WaitToComplete)
        Me.Refresh()
    End Sub

    Public Overrides Sub Cut()
        RoleView1.Cut()
    End Sub

    Public Overrides Sub Copy()
        RoleView1.Copy()
    End Sub

    Public Overrides Sub Paste()
        RoleView1.Paste()
    End Sub

    Public Overrides Sub Refresh()
        RoleView1.Refresh()
    End Sub

    Public Overrides Sub Undo()
        RoleView1.Undo()
    End Sub
#End Region

End Class
