''' <summary>
''' Event arguments carrying one mutable object, set at construction or via SetValue and read with
''' GetValue; Nothing by default.
''' </summary>
Friend NotInheritable Class ValueEventArgs
    Inherits EventArgs

    Private storedValue As Object

    Public Sub New()
    End Sub

    Public Sub New(ByVal value As Object)
        storedValue = value
    End Sub

    Public Function GetValue() As Object
        Return storedValue
    End Function

    Public Sub SetValue(ByVal value As Object)
        storedValue = value
    End Sub

End Class
