''' <summary>
''' Holds a text label and an integer value as a serializable pair; the parameterless constructor
''' keeps the defaults "No Time" and 0, and both properties read and write their fields without
''' checks.
''' </summary>
<Serializable()> Friend NotInheritable Class ChartCategory

    Private m_Text As String = "No Time"
    Private m_Value As Integer = 0

    Public Sub New()

    End Sub
    Public Sub New(ByVal Text As String, ByVal Value As Integer)
        m_Text = Text
        m_Value = Value
    End Sub


    Public Property Text() As String
        Get
            Return m_Text
        End Get
        Set(ByVal value As String)
            m_Text = value
        End Set
    End Property
    Public Property Value() As Integer
        Get
            Return m_Value
        End Get
        Set(ByVal value As Integer)
            m_Value = value
        End Set
    End Property


End Class
