''' <summary>
''' Wraps a district view and forwards the form's edit, navigation, print, export and save commands
''' to it. Either constructor sets the title. The district-taking constructor also pushes the
''' district into the view through NotifyChange, wrapped in a DistrictEventArgs inside a
''' ChangeEventArgs. Loading the form triggers the view's InitializeView, after construction has
''' finished. Saving runs the view's Save, then a sound that blocks until done, then a close or a
''' view refresh.
''' </summary>
Friend NotInheritable Class DistrictForm

#Region "  Constructors "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        Me.Title = "ThePng"
        AddHandler Me.Load, AddressOf DistrictForm_Load
    End Sub

    Public Sub New(ByVal district As Common.Business.District)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        Me.Title = "ThePng"
        ' The view receives the district here, ahead of the Load event, so InitializeView later
        ' sees it.
        Me.DistrictView1.NotifyChange(Me, New Framework.Gui.ChangeEventArgs(New Common.DistrictEventArgs(district)))
        AddHandler Me.Load, AddressOf DistrictForm_Load
    End Sub


#End Region

    Private Sub DistrictForm_Load(ByVal sender As Object, ByVal e As EventArgs)
        ' With the parameterless constructor, no district is passed to the view before this runs.
        Me.DistrictView1.InitializeView()
    End Sub

    ''' <summary>
    ''' Close the district
    ''' </summary>
    Public Overrides Sub CloseForm()
        Me.Close()
    End Sub

    Public Overrides Sub AddNew()
        ' A new District goes through the same NotifyChange path the constructor uses.
        Me.DistrictView1.NotifyChange(Me, New Framework.Gui.ChangeEventArgs(New Common.DistrictEventArgs(New Common.Business.District)))
    End Sub

    Public Overloads Overrides Sub Delete()
        Me.DistrictView1.Delete()
    End Sub

    Public Overrides Sub MoveNext()
        Me.DistrictView1.MoveToNext()
    End Sub

    Public Overrides Sub MovePrevious()
        Me.DistrictView1.MoveToPrevious()
    End Sub

    Public Overrides Sub Print()
        Me.DistrictView1.Print()
    End Sub

    Public Overrides Sub Export()
        Me.DistrictView1.Export()
    End Sub

    Public Overrides Sub SaveAndClose()
        Me.DistrictView1.Save()
        My.Computer.Audio.Play(Resources2.GetStream2(), AudioPlayMode.WaitToComplete)
        Me.CloseForm()
    End Sub

    Public Overrides Sub SaveAndRefresh()
        Me.DistrictView1.Save()
        My.Computer.Audio.Play(Resources2.GetStream2(), AudioPlayMode.WaitToComplete)
        ' Me.Refresh dispatches to the override below and so refreshes DistrictView1.
        Me.Refresh()
    End Sub

    Public Overrides Sub Undo()
        Me.DistrictView1.Undo()
    End Sub
    Public Overrides Sub Cut()
        Me.DistrictView1.Cut()
    End Sub
    Public Overrides Sub Copy()
        Me.DistrictView1.Copy()
    End Sub
    Public Overrides Sub Paste()
        Me.DistrictView1.Paste()
    End Sub
    Public Overrides Sub Refresh()
        Me.DistrictView1.Refresh()
    End Sub
End Class
