Imports System.ComponentModel

<TypeConverter(GetType(ExpandableObjectConverter))> _
Friend NotInheritable Class ShapeBorder
    Private borderLine As LineStyle = Nothing
    ''' <summary>
    ''' A new border starts with kind BorderKind.en and disabled.
    ''' </summary>
    Private kind As BorderKind = BorderKind.en
    Private enabled As Boolean = False
    Private owner As Control = Nothing

    ''' <summary>
    ''' The control is required, because every setter calls its Invalidate.
    ''' </summary>
    Friend Sub New(ByVal cntr As Control)
        owner = cntr
        borderLine = New LineStyle(cntr)
    End Sub

    ''' <summary>
    ''' Each call returns the same LineStyle instance, and no setter replaces it, so changes are
    ''' made to it directly.
    ''' </summary>
    Public Function GetBorder() As LineStyle
        Return borderLine
    End Function

    Public Function GetBorderKind() As BorderKind
        Return kind
    End Function

    ''' <summary>
    ''' Despite its name, this sets the kind that GetBorderKind returns, not a width; setting the
    ''' current kind again skips the repaint.
    ''' </summary>
    Public Sub SetBorderWidth(ByVal value As BorderKind)
        If kind <> value Then
            kind = value
            owner.Invalidate()
        End If
    End Sub

    Public Function GetEnabled() As Boolean
        Return enabled
    End Function

    Public Sub SetEnabled(ByVal bswitch As Boolean)
        ' Setting the current value again leaves the flag alone and does not repaint.
        If enabled <> bswitch Then
            enabled = bswitch
            owner.Invalidate()
        End If
    End Sub

    ''' <summary>
    ''' The grid row reads "(ShapeBorder)".
    ''' </summary>
    Public Overrides Function ToString() As String
        Return "(" & Me.GetType().Name & ")"
    End Function
End Class
