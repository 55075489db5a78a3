' Hosts a country view and passes each record command from RecordFormBase straight on to it. Both
' constructors run the designer setup and set the title. The second one also hands the given
' country to the view through NotifyChange before the form is shown. The view's InitializeView
' runs only later, when Load fires. The save commands play a sound and wait for it to finish
' before closing or refreshing.
Imports Framework.Gui
Imports Common
Imports Common.Business

Partial Friend NotInheritable Class CountryForm
    Inherits RecordFormBase

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        Title = "Country"

        AddHandler Me.Load, AddressOf CountryForm_Load

    End Sub

    Public Sub New(ByVal country As Common.Business.Country)
        MyBase.New()
        InitializeComponent()
        Title = "Country"

        ' The country reaches the view here, in the constructor, ahead of the InitializeView call
        ' that Load makes.
        CountryView1.NotifyChange(Me, New ChangeEventArgs(New CountryEventArgs(country)))

        AddHandler Me.Load, AddressOf CountryForm_Load

    End Sub
    Private Sub CountryForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)
        CountryView1.InitializeView()
    End Sub
    Public Overrides Sub CloseForm()
        Me.Close()
    End Sub
    Public Overrides Sub AddNew()
        ' A new empty Country goes through the same NotifyChange path the constructor uses, so the
        ' view treats it like any other record handed to it.
        CountryView1.NotifyChange(Me, New ChangeEventArgs(New CountryEventArgs(New Common.Business.Country())))
    End Sub
    Public Overrides Sub Delete()
        CountryView1.Delete()
    End Sub

    Public Overrides Sub MoveNext()
        CountryView1.MoveToNext()
    End Sub
    Public Overrides Sub MovePrevious()
        CountryView1.MoveToPrevious()
    End Sub
    Public Overrides Sub Print()
        CountryView1.Print()
    End Sub
    Public Overrides Sub Export()
        CountryView1.Export()
    End Sub
    Public Overrides Sub SaveAndClose()
        CountryView1.Save()
        ' WaitToComplete blocks the UI thread until the sound ends, so the form closes only after
        ' playback.
        My.Computer.Audio.Play(Resources2.GetStream2(), AudioPlayMode.WaitToComplete)
        CloseForm()
    End Sub
    Public Overrides Sub SaveAndRefresh()
        CountryView1.Save()
        My.Computer.Audio.Play(Resources2.GetStream2(), AudioPlayMode.WaitToComplete)
        Refresh()
    End Sub
    Public Overrides Sub Cut()
        CountryView1.Cut()
    End Sub
    Public Overrides Sub Copy()
        CountryView1.Copy()
    End Sub
    Public Overrides Sub Paste()
        CountryView1.Paste()
    End Sub
    ''' <summary>
    ''' Because this overrides Refresh, every Refresh call on the form is forwarded to the view,
    ''' including the one made by SaveAndRefresh.
    ''' </summary>
    Public Overrides Sub Refresh()
        CountryView1.Refresh()
    End Sub
    Public Overrides Sub Undo()
        CountryView1.Undo()
    End Sub

End Class
