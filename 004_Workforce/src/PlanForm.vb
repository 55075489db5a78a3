' Lets a PlanView be driven by the record commands defined on RecordFormBase; all Plan data,
' navigation and editing stay in the view, and the form only forwards calls. A Plan passed to the
' constructor is delivered with NotifyChange before the form's Load calls InitializeView. After a
' save, a sound plays to completion before the form closes or refreshes.
Imports Framework.Gui
Imports Common
Imports Common.Business

Friend NotInheritable Class PlanForm
    Inherits RecordFormBase

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' Leaves the view without a record pushed from the form; AddNew can push one later.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

#Region " TEMP "
        Me.Text = "PlanForm"
#End Region

    End Sub

    Public Sub New(ByVal obj As Plan)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

#Region " TEMP "
        Me.Text = "PlanForm"
#End Region

        PlanView1.NotifyChange(Me, New ChangeEventArgs(New PlanEventArgs(obj)))

    End Sub

#End Region

    Private Sub PlanView1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        PlanView1.InitializeView()
    End Sub

#Region " FORM PROCEDURES IMPLEMENTATION "

    Public Overrides Sub CloseForm()
        MyBase.Close()
    End Sub

    Public Overrides Sub AddNew()
        ' A newly constructed Plan is pushed through the same NotifyChange path as a record from
        ' the constructor.
        Me.PlanView1.NotifyChange(Me, New ChangeEventArgs(New PlanEventArgs(New Plan())))
    End Sub

    Public Overrides Sub Delete()
        Me.PlanView1.Delete()
    End Sub

    Public Overrides Sub MoveNext()
        Me.PlanView1.MoveToNext()
    End Sub

    Public Overrides Sub MovePrevious()
        Me.PlanView1.MoveToPrevious()
    End Sub

    Public Overrides Sub Print()
        Me.PlanView1.Print()
    End Sub

    ''' <summary>
    ''' Export, like Print, is left entirely to the view.
    ''' </summary>
    Public Overrides Sub Export()
        Me.PlanView1.Export()
    End Sub

    Public Overrides Sub SaveAndClose()
        Me.PlanView1.Save()
        My.Computer.Audio.Play(Resources2.GetStream2(), AudioPlayMode.WaitToComplete)
        CloseForm()
    End Sub

    Public Overrides Sub SaveAndRefresh()
        Me.PlanView1.Save()
        My.Computer.Audio.Play(Resources2.GetStream2(), AudioPlayMode.WaitToComplete)
        Refresh()
    End Sub

    Public Overrides Sub Cut()
        Me.PlanView1.Cut()
    End Sub

    Public Overrides Sub Copy()
        Me.PlanView1.Copy()
    End Sub

    Public Overrides Sub Paste()
        Me.PlanView1.Paste()
    End Sub

    Public Overrides Sub Refresh()
        Me.PlanView1.Refresh()
    End Sub

    Public Overrides Sub Undo()
        Me.PlanView1.Undo()
    End Sub

#End Region

End Class
