Imports Common
Imports Common.Business
Imports Framework.Gui

Partial Friend NotInheritable Class GrantForm
    Inherits RecordFormBase

#Region "Constructor"

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        Me.InitializeComponent()

        'Add any initialization after the InitializeComponent() call.
        ' --> Pane Identifier 
        Me.Title = "GrantView"

        AddHandler Me.Load, AddressOf Me.GrantForm_Load
    End Sub

    ''' <summary>
    ''' Takes an existing grant and passes it to the view with this form as the sender. AddNew does
    ''' the same with a new Grant.
    ''' </summary>
    Public Sub New(ByVal grant As Grant)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        Me.InitializeComponent()

        ' --> Pane Identifier 
        Me.Title = "GrantView"

        ' InitializeComponent must have run first for the view to be present, and the view's own
        ' setup still waits for the Load event.
        Me.GrantView1.NotifyChange(Me, New ChangeEventArgs(New GrantEventArgs(grant)))

        AddHandler Me.Load, AddressOf Me.GrantForm_Load
    End Sub

#End Region

#Region "View"

    ''' <summary>
    ''' InitializeView is deferred to Load, so it sees whatever grant the constructor already handed
    ''' over.
    ''' </summary>
    Private Sub GrantForm_Load(ByVal sender As Object, ByVal e As EventArgs)
        Me.GrantView1.InitializeView()
    End Sub

    ''' <summary>
    ''' Closes the View window 
    ''' </summary>
    ''' <remarks>Used for closing of window on exit</remarks>
    Public Overrides Sub CloseForm()
        Me.Close()
    End Sub

#End Region

#Region "Controls"

#Region "FileMenu"

    Public Overrides Sub AddNew()
        ' A blank Grant is constructed and delivered through NotifyChange, replacing the record
        ' shown in the view.
        Me.GrantView1.NotifyChange(Me, New ChangeEventArgs(New GrantEventArgs(New Grant)))
    End Sub

    Public Overrides Sub Delete()
        Me.GrantView1.Delete()
    End Sub

    Public Overrides Sub MoveNext()
        Me.GrantView1.MoveToNext()
    End Sub

    Public Overrides Sub MovePrevious()
        Me.GrantView1.MoveToPrevious()
    End Sub

    Public Overrides Sub Print()
        Me.GrantView1.Print()
    End Sub

    Public Overrides Sub Export()
        Me.GrantView1.Export()
    End Sub

    Public Overrides Sub SaveAndClose()
        Me.GrantView1.Save()
        ' Playback with WaitToComplete holds the UI thread until the sound ends, so closing is
        ' delayed by the sound's length.
        My.Computer.Audio.Play(Resources2.GetStream2(), Microsoft.VisualBasic.AudioPlayMode.WaitToComplete)
        Me.CloseForm()
    End Sub

    Public Overrides Sub SaveAndRefresh()
        Me.GrantView1.Save()
        My.Computer.Audio.Play(Resources2.GetStream2(), Microsoft.VisualBasic.AudioPlayMode.WaitToComplete)
        ' Resolves to the Refresh override below, which refreshes the view's data.
        Me.Refresh()
    End Sub

#End Region

#Region "EditMenu"

    Public Overrides Sub Cut()
        Me.GrantView1.Cut()
    End Sub

    Public Overrides Sub Copy()
        Me.GrantView1.Copy()
    End Sub

    Public Overrides Sub Paste()
        Me.GrantView1.Paste()
    End Sub

    ''' <summary>
    ''' Because the base Refresh is not called, any Refresh on this form, from SaveAndRefresh or
    ''' elsewhere, reaches only the view.
    ''' </summary>
    Public Overrides Sub Refresh()
        Me.GrantView1.Refresh()
    End Sub

    Public Overrides Sub Undo()
        Me.GrantView1.Undo()
    End Sub

#End Region

#End Region

End Class
