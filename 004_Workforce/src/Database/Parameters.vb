Namespace Global.Database

    ''' <summary>
    ''' Pieces of SQL text that the list panes join into the conditions they hand to the facades.
    ''' </summary>
    Public NotInheritable Class Parameters

        Public Const Equal As String = " = "
        Public Const [Like] As String = " LIKE "
        Public Const OrderBy As String = " ORDER BY "

        Private Sub New()
        End Sub

    End Class

End Namespace
