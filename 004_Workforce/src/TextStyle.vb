Imports System.ComponentModel

''' <summary>
''' Represents the text settings of a styled element.
''' </summary>
<TypeConverter(GetType(ExpandableObjectConverter))> _
Friend NotInheritable Class TextStyle

#Region "Members"
    Private m_Color As Color = Color.Empty
    Private m_Font As Font = Nothing
    Private m_Offset As Single = 0.0F
    Private m_Visible As Boolean = True

    Private parent As Control = Nothing
#End Region

#Region "Constructors"
    ''' <summary>
    ''' The parent must not be Nothing. Both fallbacks and every setter use it.
    ''' </summary>
    Friend Sub New(ByVal parent As Control)
        Me.parent = parent
    End Sub
#End Region

#Region "Methods"
    ''' <summary>
    ''' Gets or sets the color of the text.
    ''' </summary>
    Public Property Color() As Color
        Get
            ' An empty colour is read through to the parent on every get, so the text follows
            ' later ForeColor changes.
            If Me.m_Color.Equals(Color.Empty) Then
                Return Me.parent.ForeColor
            Else
                Return Me.m_Color
            End If
        End Get
        Set(ByVal Value As Color)
            If Not Me.m_Color.Equals(Value) Then
                Me.m_Color = Value
                Me.parent.Invalidate()
            End If
        End Set
    End Property

    ''' <summary>
    ''' By designer convention only an explicitly set colour is written to designer code. The
    ''' inherited parent colour is not.
    ''' </summary>
    Private Function ShouldSerializeColor() As Boolean
        Return Not Me.m_Color.Equals(Color.Empty)
    End Function


    ''' <summary>
    ''' Overrides the font of the parent control.
    ''' </summary>
    Public Property Font() As Font
        Get
            ' With no own font the parent font is returned live, like the colour fallback.
            If (Me.m_Font Is Nothing) Then
                Return Me.parent.Font
            Else
                Return Me.m_Font
            End If
        End Get
        Set(ByVal Value As Font)
            ' This compares references, so assigning a new but equal Font still repaints.
            If Me.m_Font IsNot Value Then
                Me.m_Font = Value
                Me.parent.Invalidate()
            End If
        End Set
    End Property


    Private Function ShouldSerializeFont() As Boolean
        Return (Me.m_Font IsNot Nothing)
    End Function

    ''' <summary>
    ''' Gets or sets the text offset.
    ''' </summary>
    Public Property Offset() As Single
        Get
            Return Me.m_Offset
        End Get
        Set(ByVal Value As Single)
            If Me.m_Offset <> Value Then
                Me.m_Offset = Value
                Me.parent.Invalidate()
            End If
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets whether the text is visible.
    ''' </summary>
    Public Property Visible() As Boolean
        Get
            Return Me.m_Visible
        End Get
        Set(ByVal Value As Boolean)
            If Me.m_Visible <> Value Then
                Me.m_Visible = Value
                Me.parent.Invalidate()
            End If
        End Set
    End Property

    ''' <summary>
    ''' Returns a string that represents the current object.
    ''' </summary>
    ''' <returns>A string that represents the current object.</returns>
    Public Overrides Function ToString() As String
        Return "(" & Me.GetType().Name & ")"
    End Function
#End Region
End Class
