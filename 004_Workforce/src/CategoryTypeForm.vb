' Wraps one CategoryType view control in a form and passes the framework's record commands to that
' view: navigation, editing, clipboard, print, export and undo. Only CloseForm acts on the form
' itself. A record given to the second constructor reaches the view through NotifyChange during
' construction, and the Load handler later runs InitializeView. AddNew sends a new empty record
' down the same NotifyChange path. Both save commands play a sound between saving and closing or
' refreshing.
Imports Framework.Gui
Imports Framework.Reports

Friend NotInheritable Class CategoryTypeForm

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
        Title = "CategoryType"
        'Add any initialization after the InitializeComponent() call
        AddHandler Load, AddressOf CategoryTypeForm_Load
    End Sub

    Public Sub New(ByVal categorytype As Common.Business.CategoryType)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
        Title = "CategoryType"
        'Add any initialization after the InitializeComponent() call
        Me.CategoryTypeView1.NotifyChange(Me, New ChangeEventArgs(New Common.CategoryTypeEventArgs(categorytype)))
        AddHandler Load, AddressOf CategoryTypeForm_Load
    End Sub

    Private Sub CategoryTypeForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.CategoryTypeView1.InitializeView()
    End Sub

    Public Overrides Sub CloseForm()
        Me.Close()
    End Sub

    Public Overrides Sub AddNew()
        Me.CategoryTypeView1.NotifyChange(Me, New ChangeEventArgs(New Common.CategoryTypeEventArgs(New Common.Business.CategoryType)))
    End Sub

    Public Overrides Sub Delete()
        Me.CategoryTypeView1.Delete()
    End Sub

    Public Overrides Sub MoveNext()
        Me.CategoryTypeView1.MoveToNext()
    End Sub

    Public Overrides Sub MovePrevious()
        Me.CategoryTypeView1.MoveToPrevious()
    End Sub

    Public Overrides Sub Print()
        Me.CategoryTypeView1.Print()
    End Sub

    Public Overrides Sub Export()
        Me.CategoryTypeView1.Export()
    End Sub

    Public Overrides Sub SaveAndClose()
        Me.CategoryTypeView1.Save()
        ' WaitToComplete blocks until the sound finishes, so the form closes only afterwards. If
        ' Save throws, neither the sound nor the close happens.
        My.Computer.Audio.Play(Resources2.GetStream2(), AudioPlayMode.WaitToComplete)
        Me.CloseForm()
    End Sub

    Public Overrides Sub SaveAndRefresh()
        Me.CategoryTypeView1.Save()
        My.Computer.Audio.Play(Resources2.GetStream2(), AudioPlayMode.WaitToComplete)
        ' Me.Refresh resolves to the override below, so this refreshes the view rather than only
        ' repainting the form.
        Me.Refresh()
    End Sub

    Public Overrides Sub Cut()
        Me.CategoryTypeView1.Cut()
    End Sub

    Public Overrides Sub Copy()
        Me.CategoryTypeView1.Copy()
    End Sub

    Public Overrides Sub Paste()
        Me.CategoryTypeView1.Paste()
    End Sub

    Public Overrides Sub Refresh()
        Me.CategoryTypeView1.Refresh()
    End Sub

    Public Overrides Sub Undo()
        CType(Me.CategoryTypeView1, MDIControl).Undo()
    End Sub

End Class
