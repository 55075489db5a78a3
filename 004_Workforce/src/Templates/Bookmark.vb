Namespace Templates

    ''' <summary>
    ''' A named bookmark in a letter template and the text written at it.
    ''' </summary>
    Friend Class Bookmark

        Private m_Name As String
        Private m_Value As String

        Public Sub New(ByVal name As String, ByVal value As String)
            m_Name = name
            m_Value = value
        End Sub

        Public Function GetName() As String
            Return m_Name
        End Function

        Public Function GetValue() As String
            Return m_Value
        End Function

    End Class

End Namespace
