''' <summary>
''' Constructing it calls InitializeComponent; the class adds no other behaviour.
''' </summary>
Friend Class ConfirmDialog

    Public Sub New()
        InitializeComponent()
    End Sub

End Class
