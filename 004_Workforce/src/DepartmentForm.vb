''' <summary>
''' Hosts a department view and passes the form's record commands on to it, so the form keeps no
''' department state of its own. A department given to the constructor reaches the view through
''' NotifyChange, wrapped in a DepartmentEventArgs inside a ChangeEventArgs. AddNew uses the same
''' path with a new, empty Department. The view is initialized only when Load fires. Both save
''' commands save through the view and play a sound to completion, then either close the form or
''' refresh the view.
''' </summary>
Friend NotInheritable Class DepartmentForm

#Region "   Constructors "
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        Me.Title = "Department"
        AddHandler Me.Load, AddressOf DepartmentForm_Load
    End Sub
    Public Sub New(ByVal department As Common.Business.Department)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        Me.Title = "Department"
        ' The department is handed to the view before the Load handler is attached, so it is
        ' already in place when InitializeView runs.
        Me.DepartmentView1.NotifyChange(Me, New Framework.Gui.ChangeEventArgs(New Common.DepartmentEventArgs(department)))
        AddHandler Me.Load, AddressOf DepartmentForm_Load
    End Sub
#End Region

    Private Sub DepartmentForm_Load(ByVal sender As Object, ByVal e As EventArgs)
        Me.DepartmentView1.InitializeView()
    End Sub

    ''' <summary>
    ''' Close the department
    ''' </summary>
    Public Overrides Sub CloseForm()
        Me.Close()
    End Sub

    Public Overrides Sub AddNew()
        Me.DepartmentView1.NotifyChange(Me, New Framework.Gui.ChangeEventArgs(New Common.DepartmentEventArgs(New Common.Business.Department)))
    End Sub
    Public Overloads Overrides Sub Delete()
        Me.DepartmentView1.Delete()
    End Sub

    Public Overrides Sub MoveNext()
        Me.DepartmentView1.MoveToNext()
    End Sub

    Public Overrides Sub MovePrevious()
        Me.DepartmentView1.MoveToPrevious()
    End Sub

    Public Overrides Sub Print()
        Me.DepartmentView1.Print()
    End Sub

    Public Overrides Sub Export()
        Me.DepartmentView1.Export()
    End Sub

    Public Overrides Sub SaveAndClose()
        Me.DepartmentView1.Save()
        ' WaitToComplete blocks until the sound ends, so the form closes only after it; if Save
        ' throws, neither the sound nor the close happens.
        My.Computer.Audio.Play(Resources2.GetStream2(), AudioPlayMode.WaitToComplete)
        Me.CloseForm()
    End Sub
    Public Overrides Sub SaveAndRefresh()
        Me.DepartmentView1.Save()
        My.Computer.Audio.Play(Resources2.GetStream2(), AudioPlayMode.WaitToComplete)
        ' Refresh is overridden below, so this call reaches DepartmentView1.Refresh rather than
        ' the inherited form refresh.
        Me.Refresh()
    End Sub
    Public Overrides Sub Undo()
        Me.DepartmentView1.Undo()
    End Sub
    Public Overrides Sub Cut()
        Me.DepartmentView1.Cut()
    End Sub
    Public Overrides Sub Copy()
        Me.DepartmentView1.Copy()
    End Sub
    Public Overrides Sub Paste()
        Me.DepartmentView1.Paste()
    End Sub
    Public Overrides Sub Refresh()
        Me.DepartmentView1.Refresh()
    End Sub

End Class
