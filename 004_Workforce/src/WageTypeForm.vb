' Edits WageType records through WageTypeView, and the form does no work of its own beyond
' routing. The record-taking constructor and AddNew both hand a record to the view with
' NotifyChange. In the constructor's case this happens before Load triggers InitializeView. Each
' save command calls Save first, then plays Resources2.GetStream2 synchronously, then closes or
' refreshes.
Imports Common
Imports Common.Business
Imports Framework.Gui

''' <summary>
''' Window for one WageType record, titled "Wage Type"; each command is forwarded to
''' WageTypeView.
''' </summary>
Friend NotInheritable Class WageTypeForm

    Public Sub New()
        MyBase.New()

        InitializeComponent()
        Me.Title = "Wage Type"
        AddHandler Me.Load, AddressOf frmWageTypeLoad
    End Sub

    Public Sub New(ByVal target As WageType)
        MyBase.New()

        InitializeComponent()
        Me.Title = "Wage Type"

        ' Done in the constructor so the record is set before the Load handler below is attached
        ' and run.
        WageTypeView.NotifyChange(Me, New ChangeEventArgs(New WageTypeEventArgs(target)))
        AddHandler Me.Load, AddressOf frmWageTypeLoad
    End Sub

    Private Sub frmWageTypeLoad(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.WageTypeView.InitializeView()

    End Sub

    Public Overrides Sub CloseForm()
        MyBase.Close()
    End Sub
    Public Overrides Sub AddNew()
        WageTypeView.NotifyChange(Me, New ChangeEventArgs( _
            New WageTypeEventArgs(New WageType())))
    End Sub
    Public Overrides Sub Delete()
        WageTypeView.Delete()
    End Sub
    Public Overrides Sub Print()
        WageTypeView.Print()
    End Sub
    Public Overrides Sub Export()
        WageTypeView.Export()
    End Sub
    Public Overrides Sub SaveAndClose()
        WageTypeView.Save()
        ' AudioPlayMode.WaitToComplete holds the UI thread for the length of the sound.
        My.Computer.Audio.Play(Resources2.GetStream2, AudioPlayMode.WaitToComplete)
        Me.CloseForm()
    End Sub
    Public Overrides Sub SaveAndRefresh()
        WageTypeView.Save()
        My.Computer.Audio.Play(Resources2.GetStream2, AudioPlayMode.WaitToComplete)
        ' Resolves to this class's Refresh override, which hands the reload to WageTypeView.
        Me.Refresh()
    End Sub

    Public Overrides Sub Cut()
        WageTypeView.Cut()
    End Sub
    Public Overrides Sub Copy()
        WageTypeView.Copy()
    End Sub
    Public Overrides Sub Paste()
        WageTypeView.Paste()
    End Sub

    Public Overrides Sub Refresh()
        Me.WageTypeView.Refresh()
    End Sub
    Public Overrides Sub Undo()
        Me.WageTypeView.Undo()
    End Sub

End Class
