''' <summary>
''' Event data wrapping one settable string, which stays Nothing when the parameterless constructor
''' is used.
''' </summary>
Friend NotInheritable Class TextEventArgs
    Inherits EventArgs

    Private _text As String

    Public Sub New()
    End Sub

    Public Sub New(ByVal textValue As String)
        _text = textValue
    End Sub

    Public Property Text() As String
        Get
            Return _text
        End Get
        Set(ByVal value As String)
            _text = value
        End Set
    End Property

End Class
