Namespace Global.Database

    ''' <summary>
    ''' Table names as the data access objects write them, for conditions that name the table.
    ''' </summary>
    Public NotInheritable Class Tables

        Private Sub New()
        End Sub

        Public NotInheritable Class Laborer

            ''' <summary>
            ''' The prefix that qualifies a column with its table, as in [Laborers].LaborerID.
            ''' </summary>
            Public Const [Alias] As String = "[Laborers]."

            Private Sub New()
            End Sub

        End Class

    End Class

End Namespace
