Namespace Global.Common.Forms

    ''' <summary>
    ''' A control that frames an area; the designer (RectangleBorderAdorner) outlines its inner
    ''' bounds at design time.
    ''' </summary>
    Friend Class RectangleControl
        Inherits Control

        ''' <summary>
        ''' The client area less the padding.
        ''' </summary>
        Public Function GetInnerBounds() As Rectangle
            Dim inner As Rectangle = Me.ClientRectangle
            inner.X += Me.Padding.Left
            inner.Y += Me.Padding.Top
            inner.Width -= Me.Padding.Horizontal + 1
            inner.Height -= Me.Padding.Vertical + 1
            Return inner
        End Function

    End Class

End Namespace
