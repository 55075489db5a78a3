' Provides a PositionView with the form-level record commands from RecordFormBase, each override
' calling the matching view method with no extra logic except in the save commands. The Position
' given to the constructor is handed over with NotifyChange, and the form's Load event then
' initializes the view. The save commands add a blocking sound and then close the form or refresh
' the view.
Imports Framework.Gui
Imports Common
Imports Common.Business

Friend NotInheritable Class PositionForm
    Inherits RecordFormBase

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

#Region " TEMP "
        Me.Text = "PositionForm"
#End Region

    End Sub

    Public Sub New(ByVal obj As Position)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

#Region " TEMP "
        Me.Text = "PositionForm"
#End Region

        ' The record is sent during construction, ahead of the Load handler that calls
        ' InitializeView.
        PositionView1.NotifyChange(Me, New ChangeEventArgs(New PositionEventArgs(obj)))

    End Sub

#End Region

    Private Sub PositionView1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        PositionView1.InitializeView()
    End Sub

#Region " FORM PROCEDURES IMPLEMENTATION "

    Public Overrides Sub CloseForm()
        MyBase.Close()
    End Sub

    Public Overrides Sub AddNew()
        Me.PositionView1.NotifyChange(Me, New ChangeEventArgs(New PositionEventArgs(New Position())))
    End Sub

    Public Overrides Sub Delete()
        Me.PositionView1.Delete()
    End Sub

    Public Overrides Sub MoveNext()
        ' Navigation keeps no index here; the view's MoveToNext and MoveToPrevious decide which
        ' record comes next.
        Me.PositionView1.MoveToNext()
    End Sub

    Public Overrides Sub MovePrevious()
        Me.PositionView1.MoveToPrevious()
    End Sub

    Public Overrides Sub Print()
        Me.PositionView1.Print()
    End Sub

    Public Overrides Sub Export()
        Me.PositionView1.Export()
    End Sub

    Public Overrides Sub SaveAndClose()
        Me.PositionView1.Save()
        My.Computer.Audio.Play(Resources2.GetStream2(), AudioPlayMode.WaitToComplete)
        ' CloseForm calls Close on the base form, after the sound has finished.
        CloseForm()
    End Sub

    Public Overrides Sub SaveAndRefresh()
        Me.PositionView1.Save()
        My.Computer.Audio.Play(Resources2.GetStream2(), AudioPlayMode.WaitToComplete)
        Refresh()
    End Sub

    Public Overrides Sub Cut()
        Me.PositionView1.Cut()
    End Sub

    Public Overrides Sub Copy()
        Me.PositionView1.Copy()
    End Sub

    Public Overrides Sub Paste()
        Me.PositionView1.Paste()
    End Sub

    Public Overrides Sub Refresh()
        Me.PositionView1.Refresh()
    End Sub

    Public Overrides Sub Undo()
        Me.PositionView1.Undo()
    End Sub

#End Region

End Class
