' Hosts one City view in a form and hands the framework's commands to it. A City passed to the
' second constructor goes to the view through NotifyChange before the Load handler calls
' InitializeView, and AddNew sends a fresh City the same way. Saving then either closes the form
' or refreshes the view, with a blocking sound in between.
Imports Framework.Gui
Imports Framework.Reports

Friend NotInheritable Class CityForm

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
        Title = "City"
        'Add any initialization after the InitializeComponent() call
        AddHandler Load, AddressOf CityForm_Load
    End Sub

    Public Sub New(ByVal city As Common.Business.City)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
        Title = "City"
        'Add any initialization after the InitializeComponent() call
        Me.CityView1.NotifyChange(Me, New ChangeEventArgs(New Common.CityEventArgs(city)))
        AddHandler Load, AddressOf CityForm_Load
    End Sub

    Private Sub CityForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.CityView1.InitializeView()
    End Sub

    Public Overrides Sub CloseForm()
        Me.Close()
    End Sub

    Public Overrides Sub AddNew()
        ' A new City object goes through the same notification as the constructor's argument, so
        ' the view treats it like any other loaded record.
        Me.CityView1.NotifyChange(Me, New ChangeEventArgs(New Common.CityEventArgs(New Common.Business.City)))
    End Sub

    Public Overrides Sub Delete()
        Me.CityView1.Delete()
    End Sub

    Public Overrides Sub MoveNext()
        Me.CityView1.MoveToNext()
    End Sub

    Public Overrides Sub MovePrevious()
        Me.CityView1.MoveToPrevious()
    End Sub

    Public Overrides Sub Print()
        Me.CityView1.Print()
    End Sub

    Public Overrides Sub Export()
        Me.CityView1.Export()
    End Sub

    Public Overrides Sub SaveAndClose()
        Me.CityView1.Save()
        My.Computer.Audio.Play(Resources2.GetStream2(), AudioPlayMode.WaitToComplete)
        Me.CloseForm()
    End Sub

    Public Overrides Sub SaveAndRefresh()
        Me.CityView1.Save()
        My.Computer.Audio.Play(Resources2.GetStream2(), AudioPlayMode.WaitToComplete)
        ' This calls the overridden Refresh, which forwards to the view's Refresh.
        Me.Refresh()
    End Sub

    Public Overrides Sub Cut()
        Me.CityView1.Cut()
    End Sub

    Public Overrides Sub Copy()
        Me.CityView1.Copy()
    End Sub

    Public Overrides Sub Paste()
        Me.CityView1.Paste()
    End Sub

    Public Overrides Sub Refresh()
        Me.CityView1.Refresh()
    End Sub

    Public Overrides Sub Undo()
        ' The cast makes the call go through the Undo that MDIControl declares.
        CType(Me.CityView1, MDIControl).Undo()
    End Sub

End Class
