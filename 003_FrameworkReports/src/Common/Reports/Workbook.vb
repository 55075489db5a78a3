Namespace Global.Common.Reports

    ''' <summary>
    ''' The sheets of a report, written in the order they are added.
    ''' </summary>
    Public Class Workbook
        Private m_Worksheets As New List(Of Sheet)

        Public ReadOnly Property Worksheets() As List(Of Sheet)
            Get
                Return m_Worksheets
            End Get
        End Property
    End Class

End Namespace
