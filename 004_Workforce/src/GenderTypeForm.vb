Imports Common
Imports Common.Business
Imports Framework.Gui

Partial Friend NotInheritable Class GenderTypeForm
    Inherits RecordFormBase

#Region "Constructor"

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        Me.InitializeComponent()

        'Add any initialization after the InitializeComponent() call.
        ' --> Pane Identifier 
        Me.Title = "GenderTypeView"

        AddHandler Me.Load, AddressOf Me.GenderTypeForm_Load
    End Sub

    ''' <summary>
    ''' Opens the form on a given gender type, which the view receives as a change notification
    ''' before the form loads.
    ''' </summary>
    Public Sub New(ByVal genderType As GenderType)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        Me.InitializeComponent()

        ' --> Pane Identifier 
        Me.Title = "GenderTypeView"

        ' The view is only usable once InitializeComponent has run, and its InitializeView call is
        ' held back until Load.
        Me.GenderTypeView1.NotifyChange(Me, New ChangeEventArgs(New GenderTypeEventArgs(genderType)))

        AddHandler Me.Load, AddressOf Me.GenderTypeForm_Load
    End Sub

#End Region

#Region "View"

    ''' <summary>
    ''' Load fires after construction, so the view initialises with any gender type already passed
    ''' to it in the constructor.
    ''' </summary>
    Private Sub GenderTypeForm_Load(ByVal sender As Object, ByVal e As EventArgs)
        Me.GenderTypeView1.InitializeView()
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
        ' Starting a new entry means pushing a blank GenderType to the view, the same way the
        ' constructor supplies an existing one.
        Me.GenderTypeView1.NotifyChange(Me, New ChangeEventArgs(New GenderTypeEventArgs(New GenderType)))
    End Sub

    Public Overrides Sub Delete()
        Me.GenderTypeView1.Delete()
    End Sub

    Public Overrides Sub MoveNext()
        Me.GenderTypeView1.MoveToNext()
    End Sub

    Public Overrides Sub MovePrevious()
        Me.GenderTypeView1.MoveToPrevious()
    End Sub

    Public Overrides Sub Print()
        Me.GenderTypeView1.Print()
    End Sub

    Public Overrides Sub Export()
        Me.GenderTypeView1.Export()
    End Sub

    Public Overrides Sub SaveAndClose()
        Me.GenderTypeView1.Save()
        ' The save sound plays synchronously, which freezes the form until it ends. Only then does
        ' CloseForm run.
        My.Computer.Audio.Play(Resources2.GetStream2(), Microsoft.VisualBasic.AudioPlayMode.WaitToComplete)
        Me.CloseForm()
    End Sub

    Public Overrides Sub SaveAndRefresh()
        Me.GenderTypeView1.Save()
        My.Computer.Audio.Play(Resources2.GetStream2(), Microsoft.VisualBasic.AudioPlayMode.WaitToComplete)
        ' This goes to this form's Refresh override, which hands the refresh to the view instead
        ' of repainting the form.
        Me.Refresh()
    End Sub

#End Region

#Region "EditMenu"

    Public Overrides Sub Cut()
        Me.GenderTypeView1.Cut()
    End Sub

    Public Overrides Sub Copy()
        Me.GenderTypeView1.Copy()
    End Sub

    Public Overrides Sub Paste()
        Me.GenderTypeView1.Paste()
    End Sub

    ''' <summary>
    ''' Overrides without calling the base method, so a refresh request reloads the view's content
    ''' and the form itself is not repainted here.
    ''' </summary>
    Public Overrides Sub Refresh()
        Me.GenderTypeView1.Refresh()
    End Sub

    Public Overrides Sub Undo()
        Me.GenderTypeView1.Undo()
    End Sub

#End Region

#End Region

End Class
