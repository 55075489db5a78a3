Namespace Global.Database

    ''' <summary>
    ''' SQL literals the list panes start their conditions from.
    ''' </summary>
    Public NotInheritable Class Constants

        ''' <summary>
        ''' A condition that holds for every row.
        ''' </summary>
        Public Const [True] As String = "True"

        Private Sub New()
        End Sub

    End Class

End Namespace
