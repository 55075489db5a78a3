Imports Common
Imports Common.Business

''' <summary>
''' Hosts a single ReviewTypeDetailView filling the form and hands every command to it.
''' </summary>
Friend NotInheritable Class ReviewTypeEditForm
    Inherits RecordFormBase

#Region " Constructors "
    ''' <summary>
    ''' Creates the form without a record: only the caption is set, and the view gets no
    ''' NotifyChange until AddNew or another caller supplies one.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.
        Title = "Review Type"
        ' The Load handler is attached here rather than with Handles, so InitializeView runs when
        ' the form is first shown, after the constructor has finished.
        AddHandler Me.Load, AddressOf ReviewTypeEditForm_Load
    End Sub

    Public Sub New(ByVal pReviewType As ReviewType)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.
        Title = "Review Type"
        ' NotifyChange is called during construction, before the form is shown, so the record is
        ' always handed over before InitializeView runs on Load.
        ReviewTypeView1.NotifyChange(Me, New Framework.Gui.ChangeEventArgs(New ReviewTypeEventArgs(pReviewType)))
        AddHandler Me.Load, AddressOf ReviewTypeEditForm_Load
    End Sub
#End Region

#Region " Load "
    Private Sub ReviewTypeEditForm_Load(ByVal sender As Object, ByVal e As EventArgs)
        ReviewTypeView1.InitializeView()
    End Sub
#End Region

#Region " Buttons "
    Public Overrides Sub CloseForm()
        Me.Close()
    End Sub

    ''' <summary>
    ''' A freshly constructed ReviewType goes through the same NotifyChange path that the record
    ''' constructor uses.
    ''' </summary>
    Public Overrides Sub AddNew()
        ReviewTypeView1.NotifyChange(Me, New Framework.Gui.ChangeEventArgs(New ReviewTypeEventArgs(New ReviewType)))
    End Sub

    Public Overrides Sub Delete()
        ReviewTypeView1.Delete()
    End Sub

    Public Overrides Sub MoveNext()
        ReviewTypeView1.MoveToNext()
    End Sub

    Public Overrides Sub MovePrevious()
        ReviewTypeView1.MoveToPrevious()
    End Sub

    Public Overrides Sub Print()
        ReviewTypeView1.Print()
    End Sub

    Public Overrides Sub Export()
        ReviewTypeView1.Export()
    End Sub

    ''' <summary>
    ''' Save runs first, so if it throws, the sound and the close are skipped. WaitToComplete blocks
    ''' until the sound has played, so the window closes only afterwards.
    ''' </summary>
    Public Overrides Sub SaveAndClose()
        ReviewTypeView1.Save()
        My.Computer.Audio.Play(Resources2.GetStream2(), AudioPlayMode.WaitToComplete)
        Me.CloseForm()
    End Sub

    ''' <summary>
    ''' Me.Refresh dispatches to the override below, so the view's Refresh is called rather than a
    ''' plain repaint of the form.
    ''' </summary>
    Public Overrides Sub SaveAndRefresh()
        ReviewTypeView1.Save()
        My.Computer.Audio.Play(Resources2.GetStream2(), AudioPlayMode.WaitToComplete)
        Me.Refresh()
    End Sub

    Public Overrides Sub Cut()
        ReviewTypeView1.Cut()
    End Sub

    Public Overrides Sub Copy()
        ReviewTypeView1.Copy()
    End Sub

    Public Overrides Sub Paste()
        ReviewTypeView1.Paste()
    End Sub

    ''' <summary>
    ''' MyBase.Refresh is not called here. Calls made through a Control reference still reach
    ''' Control.Refresh, because the base method shadows it.
    ''' </summary>
    Public Overrides Sub Refresh()
        ReviewTypeView1.Refresh()
    End Sub

    Public Overrides Sub Undo()
        ReviewTypeView1.Undo()
    End Sub
#End Region

End Class
