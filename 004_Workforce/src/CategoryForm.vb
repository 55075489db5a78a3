Imports Common
Imports Common.Business
Imports Framework.Gui

Partial Friend NotInheritable Class CategoryForm
    Inherits RecordFormBase

    Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.Title = StringTable.GetString(-2086224352)
    End Sub

    ''' <summary>
    ''' The parameterless constructor runs first so CategoryView exists before it is given the
    ''' category.
    ''' </summary>
    Sub New(ByVal target As Category)
        Me.New()
        ' The category is passed in during construction, and the view is initialized afterwards,
        ' on Load.
        CategoryView.NotifyChange(Me, New ChangeEventArgs(New CategoryEventArgs(target)))
    End Sub

    Private Sub CategoryForm_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        CategoryView.InitializeView()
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
        ' A fresh Category goes to the view by the same change notification as a supplied one.
        CategoryView.NotifyChange(Me, New ChangeEventArgs(New CategoryEventArgs(New Category())))
    End Sub

    ''' <summary>
    ''' Deletes the selected object(s).
    ''' </summary>
    Public Overrides Sub Delete()
        CategoryView.Delete()
    End Sub


    ''' <summary>
    ''' Moves to the next object.
    ''' </summary>
    Public Overrides Sub MoveNext()
        CategoryView.MoveToNext()
    End Sub

    ''' <summary>
    ''' Moves to the previous object.
    ''' </summary>
    Public Overrides Sub MovePrevious()
        CategoryView.MoveToPrevious()
    End Sub

    ''' <summary>
    ''' Prints the selected object(s).
    ''' </summary>
    Public Overrides Sub Print()
        CategoryView.Print()
    End Sub

    ''' <summary>
    ''' Exports the selected object(s).
    ''' </summary>
    Public Overrides Sub Export()
        CategoryView.Export()
    End Sub

    ''' <summary>
    ''' Saves the current object and closes this window.
    ''' </summary>
    Public Overrides Sub SaveAndClose()
        ' The form closes only after Save returns and the sound has finished playing, since
        ' WaitToComplete blocks the UI thread. If Save throws, the close is skipped.
        CategoryView.Save()
        My.Computer.Audio.Play(Resources2.GetStream2(), AudioPlayMode.WaitToComplete)
        CloseForm()

    End Sub

    ''' <summary>
    ''' Saves the current object and refreshes this window.
    ''' </summary>
    Public Overrides Sub SaveAndRefresh()
        CategoryView.Save()
        My.Computer.Audio.Play(Resources2.GetStream2(), AudioPlayMode.WaitToComplete)
        ' This calls the Refresh override below, which refreshes the category view.
        Me.Refresh()
    End Sub

    ''' <summary>
    ''' Cut the selected object(s) to the Clipboard.
    ''' </summary>
    Public Overrides Sub Cut()
        CategoryView.Cut()
    End Sub

    ''' <summary>
    ''' Copy the selected object(s) to the Clipboard.
    ''' </summary>
    Public Overrides Sub Copy()
        CategoryView.Copy()
    End Sub

    ''' <summary>
    ''' Paste object(s) from the Clipboard.
    ''' </summary>
    Public Overrides Sub Paste()
        CategoryView.Paste()
    End Sub

    ''' <summary>
    ''' Refreshes this instance.
    ''' </summary>
    Public Overrides Sub Refresh()
        CategoryView.Refresh()
    End Sub

    ''' <summary>
    ''' Undo last action.
    ''' </summary>
    Public Overrides Sub Undo()
        CategoryView.Undo()
    End Sub

End Class
