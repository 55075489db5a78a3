Imports Common
Imports Common.Business
Imports Framework.Gui

Partial Friend NotInheritable Class ApplicationForm
    Inherits RecordFormBase

    Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.Title = StringTable.GetString(-2086224286)
    End Sub

    ''' <summary>
    ''' Chaining to the parameterless constructor creates the view before it receives the
    ''' application record.
    ''' </summary>
    Sub New(ByVal target As Common.Business.Application)
        Me.New()
        ' The record is handed over during construction, and the view initializes later, on Load.
        ApplicationView.NotifyChange(Me, New ChangeEventArgs(New ApplicationEventArgs(target)))
    End Sub

    Private Sub ApplicationForm_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ApplicationView.InitializeView()
    End Sub
    ''' <summary>
    ''' Closes this window.
    ''' </summary>
    Public Overrides Sub CloseForm()
        MyBase.Close()
    End Sub

    ''' <summary>
    ''' Creates a new object.
    ''' </summary>
    Public Overrides Sub AddNew()
        ' The namespace is written in full here, as in the constructor, so Application resolves to
        ' the business type.
        ApplicationView.NotifyChange(Me, New ChangeEventArgs(New ApplicationEventArgs(New Common.Business.Application())))
    End Sub

    ''' <summary>
    ''' Deletes the selected object(s).
    ''' </summary>
    Public Overrides Sub Delete()
        ApplicationView.Delete()
    End Sub


    ''' <summary>
    ''' Moves to the next object.
    ''' </summary>
    Public Overrides Sub MoveNext()
        ApplicationView.MoveToNext()
    End Sub

    ''' <summary>
    ''' Moves to the previous object.
    ''' </summary>
    Public Overrides Sub MovePrevious()
        ApplicationView.MoveToPrevious()
    End Sub

    ''' <summary>
    ''' Prints the selected object(s).
    ''' </summary>
    Public Overrides Sub Print()
        ApplicationView.Print()
    End Sub

    ''' <summary>
    ''' Exports the selected object(s).
    ''' </summary>
    Public Overrides Sub Export()
        ApplicationView.Export()
    End Sub

    ''' <summary>
    ''' Saves the current object and closes this window.
    ''' </summary>
    Public Overrides Sub SaveAndClose()
        ' Save runs first and the sound plays synchronously, so the form closes only after both
        ' finish. An exception from Save skips the sound and the close.
        ApplicationView.Save()
        My.Computer.Audio.Play(Resources2.GetStream2(), AudioPlayMode.WaitToComplete)
        CloseForm()

    End Sub

    ''' <summary>
    ''' Saves the current object and refreshes this window.
    ''' </summary>
    Public Overrides Sub SaveAndRefresh()
        ApplicationView.Save()
        My.Computer.Audio.Play(Resources2.GetStream2(), AudioPlayMode.WaitToComplete)
        ' Refresh is overridden below, so this call forwards to the view rather than only
        ' redrawing the form.
        Me.Refresh()
    End Sub

    ''' <summary>
    ''' Cut the selected object(s) to the Clipboard.
    ''' </summary>
    Public Overrides Sub Cut()
        ApplicationView.Cut()
    End Sub

    ''' <summary>
    ''' Copy the selected object(s) to the Clipboard.
    ''' </summary>
    Public Overrides Sub Copy()
        ApplicationView.Copy()
    End Sub

    ''' <summary>
    ''' Paste object(s) from the Clipboard.
    ''' </summary>
    Public Overrides Sub Paste()
        ApplicationView.Paste()
    End Sub

    ''' <summary>
    ''' Refreshes this instance.
    ''' </summary>
    Public Overrides Sub Refresh()
        ApplicationView.Refresh()
    End Sub

    ''' <summary>
    ''' Undo last action.
    ''' </summary>
    Public Overrides Sub Undo()
        ApplicationView.Undo()
    End Sub

End Class
