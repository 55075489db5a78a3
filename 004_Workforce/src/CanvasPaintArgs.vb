''' <summary>
''' Carries a Graphics and a clip Rectangle as event data; the Graphics is fixed at construction,
''' while SetClipRectangle replaces the rectangle that later GetClipRectangle calls return as a
''' copy.
''' </summary>
Friend NotInheritable Class CanvasPaintArgs
    Inherits EventArgs

    Dim graphicsValue As Graphics
    Dim clipRectangle As Rectangle

    Public Sub New(ByVal g As Graphics, ByVal r As Rectangle)
        Me.graphicsValue = g
        Me.clipRectangle = r
    End Sub

    Public Function GetGraphics() As Graphics
        Return graphicsValue
    End Function

    Public Function GetClipRectangle() As Rectangle
        Return clipRectangle
    End Function

    Public Sub SetClipRectangle(ByVal value As Rectangle)
        clipRectangle = value
    End Sub

End Class
