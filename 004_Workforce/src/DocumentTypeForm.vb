''' <summary>
''' Presents a document type view and delegates record commands such as add, delete, move, undo,
''' clipboard, print and export to it. The constructor that takes a document type passes it to the
''' view via NotifyChange, inside a DocumentTypeEventArgs wrapped by a ChangeEventArgs. The same
''' call with a new DocumentType serves AddNew. InitializeView runs only when the form's Load event
''' fires. SaveAndClose and SaveAndRefresh save through the view and play a sound synchronously,
''' then close the form or refresh the view.
''' </summary>
Friend NotInheritable Class DocumentTypeForm

#Region "  Constructors "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        Me.Title = "ThePng"
        AddHandler Me.Load, AddressOf DocumentTypeForm_Load
    End Sub
    Public Sub New(ByVal documentType As Common.Business.DocumentType)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        Me.Title = "ThePng"
        ' The document type is given to the view before Load can fire, so the view holds it when
        ' InitializeView runs.
        Me.DocumentTypeView1.NotifyChange(Me, New Framework.Gui.ChangeEventArgs(New Common.DocumentTypeEventArgs(documentType)))
        AddHandler Me.Load, AddressOf DocumentTypeForm_Load
    End Sub


#End Region

    Private Sub DocumentTypeForm_Load(ByVal sender As Object, ByVal e As EventArgs)
        ' When the parameterless constructor was used, nothing has been passed to the view before
        ' this call.
        Me.DocumentTypeView1.InitializeView()
    End Sub

    ''' <summary>
    ''' Close the documentType
    ''' </summary>
    Public Overrides Sub CloseForm()
        ' SaveAndClose reaches this only after its sound has finished playing.
        Me.Close()
    End Sub

    Public Overrides Sub AddNew()
        Me.DocumentTypeView1.NotifyChange(Me, New Framework.Gui.ChangeEventArgs(New Common.DocumentTypeEventArgs(New Common.Business.DocumentType)))
    End Sub

    Public Overloads Overrides Sub Delete()
        Me.DocumentTypeView1.Delete()
    End Sub

    Public Overrides Sub MoveNext()
        Me.DocumentTypeView1.MoveToNext()
    End Sub

    Public Overrides Sub MovePrevious()
        Me.DocumentTypeView1.MoveToPrevious()
    End Sub

    Public Overrides Sub Print()
        Me.DocumentTypeView1.Print()
    End Sub

    Public Overrides Sub Export()
        Me.DocumentTypeView1.Export()
    End Sub

    Public Overrides Sub SaveAndClose()
        Me.DocumentTypeView1.Save()
        ' If Save throws, the sound is not played and the form is not closed.
        My.Computer.Audio.Play(Resources2.GetStream2(), AudioPlayMode.WaitToComplete)
        Me.CloseForm()
    End Sub
    Public Overrides Sub SaveAndRefresh()
        Me.DocumentTypeView1.Save()
        My.Computer.Audio.Play(Resources2.GetStream2(), AudioPlayMode.WaitToComplete)
        ' The override of Refresh below means this refreshes DocumentTypeView1, not only the form.
        Me.Refresh()
    End Sub
    Public Overrides Sub Undo()
        Me.DocumentTypeView1.Undo()
    End Sub
    Public Overrides Sub Cut()
        Me.DocumentTypeView1.Cut()
    End Sub
    Public Overrides Sub Copy()
        Me.DocumentTypeView1.Copy()
    End Sub
    Public Overrides Sub Paste()
        Me.DocumentTypeView1.Paste()
    End Sub
    Public Overrides Sub Refresh()
        Me.DocumentTypeView1.Refresh()
    End Sub
End Class
