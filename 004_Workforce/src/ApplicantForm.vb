Imports Common
Imports Common.Business
Imports Framework.Gui

Partial Friend NotInheritable Class ApplicantForm
    Inherits RecordFormBase

    Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.Title = StringTable.GetString(-2086210972)
    End Sub

    ''' <summary>
    ''' The parameterless constructor runs first so the designer-created view exists before it
    ''' receives the applicant.
    ''' </summary>
    Sub New(ByVal target As Applicant)
        Me.New()
        ' The record reaches the view during construction. InitializeView runs later, on Load.
        ApplicantView.NotifyChange(Me, New ChangeEventArgs(New ApplicantEventArgs(target)))
    End Sub

    Private Sub ApplicantForm_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ApplicantView.InitializeView()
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
        ' A new empty Applicant is passed to the view the same way a given record is.
        ApplicantView.NotifyChange(Me, New ChangeEventArgs(New ApplicantEventArgs(New Applicant())))
    End Sub

    ''' <summary>
    ''' Deletes the selected object(s).
    ''' </summary>
    Public Overrides Sub Delete()
        ApplicantView.Delete()
    End Sub


    ''' <summary>
    ''' Moves to the next object.
    ''' </summary>
    Public Overrides Sub MoveNext()
        ApplicantView.MoveToNext()
    End Sub

    ''' <summary>
    ''' Moves to the previous object.
    ''' </summary>
    Public Overrides Sub MovePrevious()
        ApplicantView.MoveToPrevious()
    End Sub

    ''' <summary>
    ''' Prints the selected object(s).
    ''' </summary>
    Public Overrides Sub Print()
        ApplicantView.Print()
    End Sub

    ''' <summary>
    ''' Exports the selected object(s).
    ''' </summary>
    Public Overrides Sub Export()
        ApplicantView.Export()
    End Sub

    ''' <summary>
    ''' Saves the current object and closes this window.
    ''' </summary>
    Public Overrides Sub SaveAndClose()
        ' WaitToComplete blocks the UI thread until the sound ends, and only then does the window
        ' close. If Save throws, neither the sound nor the close happens.
        ApplicantView.Save()
        My.Computer.Audio.Play(Resources2.GetStream2(), AudioPlayMode.WaitToComplete)
        CloseForm()

    End Sub

    ''' <summary>
    ''' Saves the current object and refreshes this window.
    ''' </summary>
    Public Overrides Sub SaveAndRefresh()
        ApplicantView.Save()
        My.Computer.Audio.Play(Resources2.GetStream2(), AudioPlayMode.WaitToComplete)
        ' This dispatches to the Refresh override below, which forwards to the view.
        Me.Refresh()
    End Sub

    ''' <summary>
    ''' Cut the selected object(s) to the Clipboard.
    ''' </summary>
    Public Overrides Sub Cut()
        ApplicantView.Cut()
    End Sub

    ''' <summary>
    ''' Copy the selected object(s) to the Clipboard.
    ''' </summary>
    Public Overrides Sub Copy()
        ApplicantView.Copy()
    End Sub

    ''' <summary>
    ''' Paste object(s) from the Clipboard.
    ''' </summary>
    Public Overrides Sub Paste()
        ApplicantView.Paste()
    End Sub

    ''' <summary>
    ''' Refreshes this instance.
    ''' </summary>
    Public Overrides Sub Refresh()
        ApplicantView.Refresh()
    End Sub

    ''' <summary>
    ''' Undo last action.
    ''' </summary>
    Public Overrides Sub Undo()
        ApplicantView.Undo()
    End Sub
End Class
