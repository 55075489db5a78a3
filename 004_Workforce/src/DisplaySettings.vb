''' <summary>
''' Shared, writable defaults of 10 rows and 3 columns; instances hold nothing.
''' </summary>
Friend NotInheritable Class DisplaySettings

    Public Shared DefaultRowCount As Integer = 10
    Public Shared DefaultColumnCount As Integer = 3

    Public Sub New()

    End Sub

End Class
