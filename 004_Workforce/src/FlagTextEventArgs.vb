''' <summary>
''' Event data carrying a Boolean flag and a message; the parameterless constructor leaves the flag
''' False and the message at a string-table default, while the two-argument one replaces both, even
''' with Nothing.
''' </summary>
Friend NotInheritable Class FlagTextEventArgs
    Inherits EventArgs

    Private _flag As Boolean = False
    Private _message As String = StringTable.GetString(-2086214999)

    Public Sub New()
    End Sub

    Public Sub New(ByVal flagValue As Boolean, ByVal messageText As String)
        _flag = flagValue
        _message = messageText
    End Sub

    Public Property Flag() As Boolean
        Get
            Return _flag
        End Get
        Set(ByVal value As Boolean)
            _flag = value
        End Set
    End Property

    Public Property Message() As String
        Get
            Return _message
        End Get
        Set(ByVal value As String)
            _message = value
        End Set
    End Property

End Class
