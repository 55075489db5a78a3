Imports Common
Imports Common.Business

''' <summary>
''' Hosts a single StatusTypeDetailView filling the form and hands every command to it.
''' </summary>
Friend NotInheritable Class StatusTypeDialog
    Inherits RecordFormBase

#Region " Constructors "
    ''' <summary>
    ''' Creates the dialog without a record: only the caption is set, and the view receives nothing
    ''' through NotifyChange until AddNew is used.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.
        Title = "Status Type"
        ' Load is wired by hand here, so InitializeView runs only when the dialog is first shown,
        ' after construction is complete.
        AddHandler Me.Load, AddressOf StatusTypeDialog_Load
    End Sub

    Public Sub New(ByVal pStatusType As StatusType)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.
        Title = "Status Type"
        ' The status type is passed to the view while the dialog is being built, so this
        ' NotifyChange always comes before InitializeView on Load.
        StatusTypeView1.NotifyChange(Me, New Framework.Gui.ChangeEventArgs(New StatusTypeEventArgs(pStatusType)))
        AddHandler Me.Load, AddressOf StatusTypeDialog_Load
    End Sub
#End Region

#Region " Load "
    Private Sub StatusTypeDialog_Load(ByVal sender As Object, ByVal e As EventArgs)
        StatusTypeView1.InitializeView()
    End Sub
#End Region

#Region " Buttons "
    Public Overrides Sub CloseForm()
        Me.Close()
    End Sub

    Public Overrides Sub AddNew()
        ' AddNew reuses the constructor's path, sending a newly created StatusType through
        ' NotifyChange.
        StatusTypeView1.NotifyChange(Me, New Framework.Gui.ChangeEventArgs(New StatusTypeEventArgs(New StatusType)))
    End Sub

    Public Overrides Sub Delete()
        StatusTypeView1.Delete()
    End Sub

    Public Overrides Sub MoveNext()
        StatusTypeView1.MoveToNext()
    End Sub

    Public Overrides Sub MovePrevious()
        StatusTypeView1.MoveToPrevious()
    End Sub

    Public Overrides Sub Print()
        StatusTypeView1.Print()
    End Sub

    Public Overrides Sub Export()
        StatusTypeView1.Export()
    End Sub

    ''' <summary>
    ''' If Save throws, the sound is not played and the dialog stays open. Otherwise playback blocks
    ''' until it ends, and then CloseForm closes the window.
    ''' </summary>
    Public Overrides Sub SaveAndClose()
        StatusTypeView1.Save()
        My.Computer.Audio.Play(Resources2.GetStream2(), AudioPlayMode.WaitToComplete)
        Me.CloseForm()
    End Sub

    ''' <summary>
    ''' Me.Refresh resolves to the override at the end of this class, so after saving, the view's
    ''' Refresh runs instead of a repaint.
    ''' </summary>
    Public Overrides Sub SaveAndRefresh()
        StatusTypeView1.Save()
        My.Computer.Audio.Play(Resources2.GetStream2(), AudioPlayMode.WaitToComplete)
        Me.Refresh()
    End Sub

    Public Overrides Sub Cut()
        StatusTypeView1.Cut()
    End Sub

    Public Overrides Sub Copy()
        StatusTypeView1.Copy()
    End Sub

    Public Overrides Sub Paste()
        StatusTypeView1.Paste()
    End Sub

    ''' <summary>
    ''' This forwards to the view and skips MyBase.Refresh. Code holding a Control reference still
    ''' gets Control.Refresh, because RecordFormBase shadows it.
    ''' </summary>
    Public Overrides Sub Refresh()
        StatusTypeView1.Refresh()
    End Sub

    Public Overrides Sub Undo()
        StatusTypeView1.Undo()
    End Sub
#End Region

End Class
