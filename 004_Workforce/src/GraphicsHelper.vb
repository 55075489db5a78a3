''' <summary>
''' Provides shared drawing helpers. One walks up a control's parent chain to find the first
''' background color that is not transparent. Two build rectangles whose width and height are forced
''' to at least 1.
''' </summary>
Friend NotInheritable Class GraphicsHelper

    Public Shared Function GetParentBackColor(ByVal control As Control) As Color

        Try
            ' If the control has no parent, reading BackColor throws, and the catch returns
            ' SystemColors.Control.
            Dim parent As Control = control.Parent, backColor As Color = parent.BackColor
            While backColor.Equals(Color.Transparent) And parent.Parent IsNot Nothing
                parent = parent.Parent
                backColor = parent.BackColor
            End While

            If backColor.Equals(Color.Transparent) Then
                backColor = SystemColors.Control
            End If
            Return backColor

        Catch ex As Exception
            Return SystemColors.Control
        End Try
    End Function

    ''' <summary>
    ''' A width or height of zero or less becomes 1, so (0, 0, -5, 3) yields a 1 by 3 rectangle.
    ''' </summary>
    Public Shared Function CreateRectangleF(ByVal x As Single, ByVal y As Single, ByVal width As Single, ByVal height As Single) As RectangleF

        '  Return Result
        Return New RectangleF(x, y, IIf(width <= 0, 1, width), IIf(height <= 0, 1, height))
    End Function

    Public Shared Function CreateRectangle(ByVal x As Integer, ByVal y As Integer, ByVal width As Integer, ByVal height As Integer) As Rectangle

        '  Return Result
        Return New Rectangle(x, y, IIf(width <= 0, 1, width), IIf(height <= 0, 1, height))
    End Function
End Class
