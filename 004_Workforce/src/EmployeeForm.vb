Imports Common
Imports Common.Business
Imports Framework.Gui

Partial Friend NotInheritable Class EmployeeForm
    Inherits RecordFormBase

#Region "Constructor"

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        Me.InitializeComponent()

        'Add any initialization after the InitializeComponent() call.
        ' --> Pane Identifier 
        Me.Title = "EmployeeView"

        AddHandler Me.Load, AddressOf Me.EmployeeForm_Load
    End Sub

    ''' <summary>
    ''' Builds the form around an existing employee, which reaches the view through the same
    ''' NotifyChange path that AddNew uses.
    ''' </summary>
    Public Sub New(ByVal employee As Employee)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        Me.InitializeComponent()

        ' --> Pane Identifier 
        Me.Title = "EmployeeView"

        ' Runs after InitializeComponent, which sets up the designer controls. The view is given
        ' the record now but is only initialised later, in the Load handler.
        Me.EmployeeView1.NotifyChange(Me, New ChangeEventArgs(New EmployeeEventArgs(employee)))

        AddHandler Me.Load, AddressOf Me.EmployeeForm_Load
    End Sub

#End Region

#Region "View"

    ''' <summary>
    ''' Because InitializeView waits for Load, it runs after any employee passed to the constructor
    ''' has already been handed to the view.
    ''' </summary>
    Private Sub EmployeeForm_Load(ByVal sender As Object, ByVal e As EventArgs)
        Me.EmployeeView1.InitializeView()
    End Sub

    ''' <summary>
    ''' Closes the View window 
    ''' </summary>
    ''' <remarks>Used for closing of window on exit</remarks>
    Public Overrides Sub CloseForm()
        Me.Close()
    End Sub

#End Region

#Region "Controls"

#Region "FileMenu"

    Public Overrides Sub AddNew()
        ' A new record is a freshly constructed Employee sent to the view as a change, with this
        ' form as the sender.
        Me.EmployeeView1.NotifyChange(Me, New ChangeEventArgs(New EmployeeEventArgs(New Employee)))
    End Sub

    Public Overrides Sub Delete()
        Me.EmployeeView1.Delete()
    End Sub

    Public Overrides Sub MoveNext()
        Me.EmployeeView1.MoveToNext()
    End Sub

    Public Overrides Sub MovePrevious()
        Me.EmployeeView1.MoveToPrevious()
    End Sub

    Public Overrides Sub Print()
        Me.EmployeeView1.Print()
    End Sub

    Public Overrides Sub Export()
        Me.EmployeeView1.Export()
    End Sub

    Public Overrides Sub SaveAndClose()
        Me.EmployeeView1.Save()
        ' WaitToComplete blocks the UI thread until the sound finishes, so the form closes only
        ' after playback ends.
        My.Computer.Audio.Play(Resources2.GetStream2(), Microsoft.VisualBasic.AudioPlayMode.WaitToComplete)
        Me.CloseForm()
    End Sub

    Public Overrides Sub SaveAndRefresh()
        Me.EmployeeView1.Save()
        My.Computer.Audio.Play(Resources2.GetStream2(), Microsoft.VisualBasic.AudioPlayMode.WaitToComplete)
        ' Me.Refresh calls the override below, so this refreshes the view rather than only
        ' repainting the form.
        Me.Refresh()
    End Sub

#End Region

#Region "EditMenu"

    Public Overrides Sub Cut()
        Me.EmployeeView1.Cut()
    End Sub

    Public Overrides Sub Copy()
        Me.EmployeeView1.Copy()
    End Sub

    Public Overrides Sub Paste()
        Me.EmployeeView1.Paste()
    End Sub

    ''' <summary>
    ''' The base Refresh is never called, so every refresh of this form, including the one from
    ''' SaveAndRefresh, goes to the view.
    ''' </summary>
    Public Overrides Sub Refresh()
        Me.EmployeeView1.Refresh()
    End Sub

    Public Overrides Sub Undo()
        Me.EmployeeView1.Undo()
    End Sub

#End Region

#End Region

End Class
