' Presents one Permission record through a PermissionView and relays every RecordFormBase command
' to it. The order of work is that the constructor may hand a record to the view with
' NotifyChange, the form's Load event then initializes the view, and the overridden commands
' afterward call Save, Delete, navigation, clipboard and Undo on the view.
Imports Framework.Gui
Imports Common
Imports Common.Business

Friend NotInheritable Class PermissionForm
    Inherits RecordFormBase

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

#Region " TEMP "
        Me.Text = "PermissionForm"
#End Region

    End Sub

    Public Sub New(ByVal obj As Permission)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

#Region " TEMP "
        Me.Text = "PermissionForm"
#End Region

        ' The record is wrapped in PermissionEventArgs inside ChangeEventArgs, the same shape
        ' AddNew uses for a new Permission.
        PermissionView1.NotifyChange(Me, New ChangeEventArgs(New PermissionEventArgs(obj)))

    End Sub

#End Region

    Private Sub PermissionView1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        PermissionView1.InitializeView()
    End Sub

#Region " FORM PROCEDURES IMPLEMENTATION "

    Public Overrides Sub CloseForm()
        MyBase.Close()
    End Sub

    Public Overrides Sub AddNew()
        Me.PermissionView1.NotifyChange(Me, New ChangeEventArgs(New PermissionEventArgs(New Permission())))
    End Sub

    Public Overrides Sub Delete()
        ' Only the view is told to delete; the form stays open afterward.
        Me.PermissionView1.Delete()
    End Sub

    Public Overrides Sub MoveNext()
        Me.PermissionView1.MoveToNext()
    End Sub

    Public Overrides Sub MovePrevious()
        Me.PermissionView1.MoveToPrevious()
    End Sub

    Public Overrides Sub Print()
        Me.PermissionView1.Print()
    End Sub

    Public Overrides Sub Export()
        Me.PermissionView1.Export()
    End Sub

    Public Overrides Sub SaveAndClose()
        Me.PermissionView1.Save()
        My.Computer.Audio.Play(Resources2.GetStream2(), AudioPlayMode.WaitToComplete)
        CloseForm()
    End Sub

    Public Overrides Sub SaveAndRefresh()
        ' The sound and the refresh follow only after the Save call has returned.
        Me.PermissionView1.Save()
        My.Computer.Audio.Play(Resources2.GetStream2(), AudioPlayMode.WaitToComplete)
        Refresh()
    End Sub

    Public Overrides Sub Cut()
        Me.PermissionView1.Cut()
    End Sub

    Public Overrides Sub Copy()
        Me.PermissionView1.Copy()
    End Sub

    Public Overrides Sub Paste()
        Me.PermissionView1.Paste()
    End Sub

    Public Overrides Sub Refresh()
        ' Overrides the form's Refresh, so any call to Refresh on this form, including the one in
        ' SaveAndRefresh, is sent to the view.
        Me.PermissionView1.Refresh()
    End Sub

    Public Overrides Sub Undo()
        Me.PermissionView1.Undo()
    End Sub

#End Region

End Class
