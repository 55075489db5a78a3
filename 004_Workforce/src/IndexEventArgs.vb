''' <summary>
''' Event data carrying a single integer index, set at construction and still writable afterward
''' through Index.
''' </summary>
Friend NotInheritable Class IndexEventArgs
    Inherits EventArgs

    Private _ID As Integer

    Public Sub New(ByVal newIndex As Integer)
        Me.Index = newIndex
    End Sub

    Public Property Index() As Integer
        Get
            Return Me._ID
        End Get
        Set(ByVal value As Integer)
            _ID = value
        End Set
    End Property

End Class
