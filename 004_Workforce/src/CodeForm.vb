' Puts a single Code view in a form and routes the framework's record, clipboard, print, export
' and undo commands to it. A Code handed to the second constructor is delivered to the view
' through NotifyChange during construction, and InitializeView follows when Load fires. AddNew
' feeds a new Code through that same call, and both save commands play a sound before finishing.
Imports Framework.Gui
Imports Framework.Reports

Friend NotInheritable Class CodeForm

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
        Title = "Code"
        'Add any initialization after the InitializeComponent() call
        AddHandler Load, AddressOf CodeForm_Load
    End Sub

    Public Sub New(ByVal code As Common.Business.Code)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
        Title = "Code"
        'Add any initialization after the InitializeComponent() call
        Me.CodeView1.NotifyChange(Me, New ChangeEventArgs(New Common.CodeEventArgs(code)))
        AddHandler Load, AddressOf CodeForm_Load
    End Sub

    Private Sub CodeForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.CodeView1.InitializeView()
    End Sub

    Public Overrides Sub CloseForm()
        Me.Close()
    End Sub

    Public Overrides Sub AddNew()
        ' The new Code travels the same path as a constructor argument.
        Me.CodeView1.NotifyChange(Me, New ChangeEventArgs(New Common.CodeEventArgs(New Common.Business.Code)))
    End Sub

    Public Overrides Sub Delete()
        Me.CodeView1.Delete()
    End Sub

    Public Overrides Sub MoveNext()
        Me.CodeView1.MoveToNext()
    End Sub

    Public Overrides Sub MovePrevious()
        Me.CodeView1.MoveToPrevious()
    End Sub

    Public Overrides Sub Print()
        Me.CodeView1.Print()
    End Sub

    Public Overrides Sub Export()
        Me.CodeView1.Export()
    End Sub

    Public Overrides Sub SaveAndClose()
        Me.CodeView1.Save()
        ' The synchronous play holds the UI thread until the sound ends, and only then does
        ' CloseForm run. An exception from Save skips both the sound and the close.
        My.Computer.Audio.Play(Resources2.GetStream2(), AudioPlayMode.WaitToComplete)
        Me.CloseForm()
    End Sub

    Public Overrides Sub SaveAndRefresh()
        Me.CodeView1.Save()
        My.Computer.Audio.Play(Resources2.GetStream2(), AudioPlayMode.WaitToComplete)
        Me.Refresh()
    End Sub

    Public Overrides Sub Cut()
        Me.CodeView1.Cut()
    End Sub

    Public Overrides Sub Copy()
        Me.CodeView1.Copy()
    End Sub

    Public Overrides Sub Paste()
        Me.CodeView1.Paste()
    End Sub

    Public Overrides Sub Refresh()
        Me.CodeView1.Refresh()
    End Sub

    Public Overrides Sub Undo()
        ' Undo is called through the MDIControl type rather than through the view's own type.
        CType(Me.CodeView1, MDIControl).Undo()
    End Sub

End Class
