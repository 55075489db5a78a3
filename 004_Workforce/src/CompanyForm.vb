' Shows a Company view inside a form and lets the framework's commands act on that view. The
' second constructor delivers a given Company through NotifyChange while the form is being built,
' and the Load handler then runs InitializeView. AddNew sends a blank Company through the same
' notification. The save commands wait for a sound to finish before they close or refresh.
Imports Framework.Gui
Imports Framework.Reports

Friend NotInheritable Class CompanyForm

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
        Title = "Company"
        'Add any initialization after the InitializeComponent() call
        AddHandler Load, AddressOf CompanyForm_Load
    End Sub

    Public Sub New(ByVal company As Common.Business.Company)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
        Title = "Company"
        'Add any initialization after the InitializeComponent() call
        Me.CompanyView1.NotifyChange(Me, New ChangeEventArgs(New Common.CompanyEventArgs(company)))
        AddHandler Load, AddressOf CompanyForm_Load
    End Sub

    Private Sub CompanyForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.CompanyView1.InitializeView()
    End Sub

    Public Overrides Sub CloseForm()
        Me.Close()
    End Sub

    Public Overrides Sub AddNew()
        ' A new Company goes through the constructor's notification path, so adding works like
        ' opening an empty record.
        Me.CompanyView1.NotifyChange(Me, New ChangeEventArgs(New Common.CompanyEventArgs(New Common.Business.Company)))
    End Sub

    Public Overrides Sub Delete()
        Me.CompanyView1.Delete()
    End Sub

    Public Overrides Sub MoveNext()
        Me.CompanyView1.MoveToNext()
    End Sub

    Public Overrides Sub MovePrevious()
        Me.CompanyView1.MoveToPrevious()
    End Sub

    Public Overrides Sub Print()
        Me.CompanyView1.Print()
    End Sub

    Public Overrides Sub Export()
        Me.CompanyView1.Export()
    End Sub

    Public Overrides Sub SaveAndClose()
        Me.CompanyView1.Save()
        ' AudioPlayMode.WaitToComplete makes this call return only after playback ends.
        My.Computer.Audio.Play(Resources2.GetStream2(), AudioPlayMode.WaitToComplete)
        Me.CloseForm()
    End Sub

    Public Overrides Sub SaveAndRefresh()
        Me.CompanyView1.Save()
        My.Computer.Audio.Play(Resources2.GetStream2(), AudioPlayMode.WaitToComplete)
        ' This goes to the Refresh override in this class, which forwards to the view.
        Me.Refresh()
    End Sub

    Public Overrides Sub Cut()
        Me.CompanyView1.Cut()
    End Sub

    Public Overrides Sub Copy()
        Me.CompanyView1.Copy()
    End Sub

    Public Overrides Sub Paste()
        Me.CompanyView1.Paste()
    End Sub

    Public Overrides Sub Refresh()
        Me.CompanyView1.Refresh()
    End Sub

    Public Overrides Sub Undo()
        CType(Me.CompanyView1, MDIControl).Undo()
    End Sub

End Class
