Imports System.ComponentModel

<TypeConverter(GetType(ExpandableObjectConverter))> _
Friend NotInheritable Class ShadowSettings
    Private borderLine As LineStyle = Nothing
    Private textSettings As TextStyle = Nothing
    ''' <summary>
    ''' Starts hidden, and SetVisible repaints the owner only when the value really changes; for
    ''' example, SetVisible(False) on a new instance does nothing.
    ''' </summary>
    Private isVisible As Boolean = False
    Private owner As Control = Nothing

    ''' <summary>
    ''' The line and text settings are bound to the same control, so their changes repaint it too.
    ''' </summary>
    Friend Sub New(ByVal cntr As Control)
        owner = cntr
        borderLine = New LineStyle(cntr)
        textSettings = New TextStyle(cntr)
    End Sub

    ''' <summary>
    ''' Each call returns the same LineStyle instance, and no setter replaces it, so callers change
    ''' the border in place.
    ''' </summary>
    Public Function GetBorder() As LineStyle
        Return borderLine
    End Function

    ''' <summary>
    ''' As with GetBorder, the same TextStyle instance is returned each time.
    ''' </summary>
    Public Function GetTextSettings() As TextStyle
        Return textSettings
    End Function

    Public Function GetVisible() As Boolean
        Return isVisible
    End Function

    Public Sub SetVisible(ByVal bswch As Boolean)
        If isVisible <> bswch Then
            isVisible = bswch
            owner.Invalidate()
        End If
    End Sub

    Public Overrides Function ToString() As String
        Return "(" & Me.GetType().Name & ")"
    End Function
End Class
