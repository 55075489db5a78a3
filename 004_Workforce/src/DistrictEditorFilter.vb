''' <summary>
''' Conditions the district screen hands to the lists it hosts.
''' </summary>
Friend NotInheritable Class DistrictEditorFilter

    ''' <summary>
    ''' Followed by a district's id, selects the rows of that district.
    ''' </summary>
    Public Const DistrictIDFilterKey As String = "DistrictID="

    Private Sub New()
    End Sub

End Class
