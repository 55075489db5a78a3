''' <summary>
''' Event data carrying a Boolean flag and an integer count, which default to False and 0 with the
''' parameterless constructor; both stay settable after construction, so a handler can change them.
''' </summary>
Friend NotInheritable Class FlagCountEventArgs
    Inherits EventArgs

    Private _flag As Boolean = False
    Private _count As Integer = 0

    Public Sub New()
    End Sub

    Public Sub New(ByVal flagValue As Boolean, ByVal countValue As Integer)
        _flag = flagValue
        _count = countValue
    End Sub

    Public Property Flag() As Boolean
        Get
            Return _flag
        End Get
        Set(ByVal value As Boolean)
            _flag = value
        End Set
    End Property

    Public Property Count() As Integer
        Get
            Return _count
        End Get
        Set(ByVal value As Integer)
            _count = value
        End Set
    End Property

End Class
