Imports System.ComponentModel

''' <summary>
''' Base class for elements that combine border, fill, text and alignment settings.
''' </summary>
<TypeConverter(GetType(ExpandableObjectConverter))> Friend MustInherit Class StyledElement
    Private mTitle As TextAppearance
    Private mfont As TextStyle
    Private mBorder As LineStyle
    Private m_Alignment As AnchorPoint = Nothing
    Private m_Placement As AnchorPoint = AnchorPoint.Top
    Private parent As Control = Nothing


    ''' <summary>
    ''' The three style objects get the same parent so their setters can repaint it. A Nothing
    ''' parent makes every setter throw on Invalidate.
    ''' </summary>
    Friend Sub New(ByVal parent As Control)
        Me.parent = parent
        Me.mBorder = New LineStyle(parent)
        Me.mfont = New TextStyle(parent)
        Me.mTitle = New TextAppearance(parent)
    End Sub

    ''' <summary>
    ''' Gets the title appearance.
    ''' </summary>
    Public Function GetTitle() As TextAppearance
        ' The same instance comes back on every call, so changes made through it apply to this
        ' element.
        Return Me.mTitle
    End Function

    ''' <summary>
    ''' Gets the text style.
    ''' </summary>
    Public Function GetOutline() As TextStyle
        Return Me.mfont
    End Function
    ''' <summary>
    ''' Gets or sets the alignment.
    ''' </summary>
    ''' <value>The alignment.</value>
    Public Property Alignment() As AnchorPoint
        Get
            Return Me.m_Alignment
        End Get
        Set(ByVal Value As AnchorPoint)
            ' Repaints only on a real change, so assigning the current alignment causes no redraw.
            If Me.m_Alignment <> Value Then
                Me.m_Alignment = Value
                parent.Invalidate()
            End If
        End Set
    End Property
    ''' <summary>
    ''' Gets or sets the placement.
    ''' </summary>
    ''' <value>The placement.</value>
    Public Property Placement() As AnchorPoint
        Get
            Return Me.m_Placement
        End Get
        Set(ByVal Value As AnchorPoint)
            If Me.m_Placement <> Value Then
                Me.m_Placement = Value
                parent.Invalidate()
            End If
        End Set
    End Property

    ''' <summary>
    ''' Gets the border style.
    ''' </summary>
    Public Function GetBorder() As LineStyle
        Return Me.mBorder
    End Function

    ''' <summary>
    ''' Returns a string that represents the current object.
    ''' </summary>
    ''' <returns>A string that represents the current object.</returns>
    Public Overrides Function ToString() As String
        ' The property grid shows this text for the collapsed expandable object, e.g.
        ' "(MyElement)" for a subclass named MyElement.
        Return "(" & Me.GetType().Name & ")"
    End Function
End Class
