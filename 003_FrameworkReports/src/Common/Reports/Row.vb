Namespace Global.Common.Reports

    ''' <summary>
    ''' One record of a table. Index is the 0-based number of the record; the header row of the
    ''' column names is written above it.
    ''' </summary>
    Public Class Row
        Private m_Index As Integer
        Private m_Cells As New List(Of Cell)

        Public Sub New(ByVal index As Integer)
            m_Index = index
        End Sub

        Public ReadOnly Property Index() As Integer
            Get
                Return m_Index
            End Get
        End Property

        Public ReadOnly Property Cells() As List(Of Cell)
            Get
                Return m_Cells
            End Get
        End Property
    End Class

End Namespace
