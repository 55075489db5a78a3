''' <summary>
''' The program's table of texts, looked up by number. Every caption, message and resource name
''' that the code keeps out of sight is asked for here by its id.
''' </summary>
''' <remarks>
''' The texts themselves are not part of the sources. Each id stands for itself: the text returned
''' is the id written as a number, so every caller gets a stable, distinct string (resource names
''' in Resources2 and the form resources are embedded under exactly these names).
''' </remarks>
Friend Module StringTable

    ''' <summary>
    ''' Returns the text stored under the id.
    ''' </summary>
    Friend Function GetString(ByVal id As Integer) As String
        Return id.ToString(Globalization.CultureInfo.InvariantCulture)
    End Function

End Module
