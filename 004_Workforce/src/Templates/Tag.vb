Namespace Templates

    ''' <summary>
    ''' A placeholder text in a letter template and the value that replaces it. Count is how many
    ''' occurrences are replaced, one by one from the top (WordDocumentHelper.FillTemplate).
    ''' </summary>
    Friend Class Tag

        Private m_Text As String
        Private m_Value As String
        Private m_Count As Integer

        Public Sub New(ByVal text As String, ByVal value As String)
            Me.New(text, value, 1)
        End Sub

        Public Sub New(ByVal text As String, ByVal value As String, ByVal count As Integer)
            m_Text = text
            m_Value = value
            m_Count = count
        End Sub

        Public Function GetText() As String
            Return m_Text
        End Function

        Public Function GetValue() As String
            Return m_Value
        End Function

        Public Function GetCount() As Integer
            Return m_Count
        End Function

    End Class

End Namespace
