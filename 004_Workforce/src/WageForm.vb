' Wraps WageView in a form titled "Wage Location" for Wage records. The view receives records
' through NotifyChange, either from the record constructor or from AddNew with an empty Wage, and
' it is initialised on Load. Delete, print, export, clipboard, undo and refresh are forwarded
' unchanged.
Imports Common
Imports Common.Business
Imports Framework.Gui

Friend NotInheritable Class WageForm

    Public Sub New()
        MyBase.New()

        InitializeComponent()
        Me.Title = "Wage Location"
        AddHandler Me.Load, AddressOf frmWageLoad
    End Sub

    Public Sub New(ByVal target As Wage)
        MyBase.New()

        InitializeComponent()
        Me.Title = "Wage Location"

        WageView.NotifyChange(Me, New ChangeEventArgs(New WageEventArgs(target)))
        AddHandler Me.Load, AddressOf frmWageLoad
    End Sub

    Private Sub frmWageLoad(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.WageView.InitializeView()

    End Sub

    Public Overrides Sub CloseForm()
        MyBase.Close()
    End Sub
    Public Overrides Sub AddNew()
        ' Gives the view a default-constructed Wage, using the same notification the record
        ' constructor uses.
        WageView.NotifyChange(Me, New ChangeEventArgs( _
            New WageEventArgs(New Wage())))
    End Sub
    Public Overrides Sub Delete()
        WageView.Delete()
    End Sub
    Public Overrides Sub Print()
        WageView.Print()
    End Sub
    Public Overrides Sub Export()
        WageView.Export()
    End Sub
    Public Overrides Sub SaveAndClose()
        WageView.Save()
        My.Computer.Audio.Play(Resources2.GetStream2, AudioPlayMode.WaitToComplete)
        ' Closes only after Save has returned and the blocking sound has played.
        Me.CloseForm()
    End Sub
    Public Overrides Sub SaveAndRefresh()
        WageView.Save()
        My.Computer.Audio.Play(Resources2.GetStream2, AudioPlayMode.WaitToComplete)
        Me.Refresh()
    End Sub

    Public Overrides Sub Cut()
        WageView.Cut()
    End Sub
    Public Overrides Sub Copy()
        WageView.Copy()
    End Sub
    Public Overrides Sub Paste()
        WageView.Paste()
    End Sub

    Public Overrides Sub Refresh()
        ' Overrides the control's Refresh, so the call from SaveAndRefresh reaches WageView.
        Me.WageView.Refresh()
    End Sub
    Public Overrides Sub Undo()
        Me.WageView.Undo()
    End Sub

End Class
