''' <summary>
''' Looks up status IDs by name. It falls back to 1 when no match is found.
''' </summary>
Friend NotInheritable Class StatusLookup

    Private Sub New()
    End Sub

    ''' <summary>
    ''' Looks up a status ID given a Status attribute
    ''' </summary>
    ''' <param name="status"></param>
    ''' <returns></returns>
    Public Shared Function GetStatusIdByName(ByVal status As String) As Integer
        Dim toReturn As Integer = 1 ' supposedly, the Active status is the default
        Dim stats As New Database.StatusFacade()

        ' Single quotes are doubled so the name stays one SQL string literal. A Nothing name is
        ' searched as an empty name.
        Dim where As String = Database.Columns.Status.NameColumn + " = '" + If(status, String.Empty).Replace("'", "''") + "'"

        Try
            ' Only the first matching row is used. An empty result or any failure keeps the
            ' default of 1.
            toReturn = stats.GetStatusListWhere(where)(0).StatusID

        Catch ex As Exception
            ' for whatever reason let's not fail here
        End Try

        Return toReturn
    End Function

End Class
