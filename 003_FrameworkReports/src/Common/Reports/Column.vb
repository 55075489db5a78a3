Namespace Global.Common.Reports

    ''' <summary>
    ''' One column of a table: its header text, its 1-based position and its width in points.
    ''' </summary>
    Public Class Column
        Private m_Name As String = ""
        Private m_Index As Integer
        Private m_Width As Double

        Public Property Name() As String
            Get
                Return m_Name
            End Get
            Set(ByVal Value As String)
                m_Name = Value
            End Set
        End Property

        Public Property Index() As Integer
            Get
                Return m_Index
            End Get
            Set(ByVal Value As Integer)
                m_Index = Value
            End Set
        End Property

        Public Property Width() As Double
            Get
                Return m_Width
            End Get
            Set(ByVal Value As Double)
                m_Width = Value
            End Set
        End Property
    End Class

End Namespace
