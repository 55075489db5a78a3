''' <summary>
''' Provides shared GDI+ helpers that turn WinForms alignment and border enums into StringFormat
''' objects, border sizes and drawing calls, and the private constructor means no instance is ever
''' created. The string-format builders build on one another: CreateStringFormatWithOptions starts
''' from CreateStringFormat and changes only the vertical alignment, while CreateContentStringFormat
''' sets both axes at once and adds single-line, unclipped layout. The border size functions report
''' the space a style takes, and DrawBorder passes the system window-frame color on to
''' DrawBorderInColor.
''' </summary>
Public NotInheritable Class DrawingHelper

    Private Sub New()
    End Sub

    ''' <summary>
    ''' Text is always centred vertically here, and Left, Center and Right map to Near, Center and
    ''' Far.
    ''' </summary>
    Public Shared Function CreateStringFormat(ByVal alignment As HorizontalAlignment) As StringFormat
        Dim format As StringFormat = StringFormat.GenericDefault
        format.LineAlignment = StringAlignment.Center
        Select Case alignment
            Case HorizontalAlignment.Left
                format.Alignment = StringAlignment.Near
            Case HorizontalAlignment.Center
                format.Alignment = StringAlignment.Center
            Case HorizontalAlignment.Right
                format.Alignment = StringAlignment.Far
        End Select
        Return format
    End Function

    ''' <summary>
    ''' alignTop only moves the text from the vertical centre to the top, and the horizontal choice
    ''' made by CreateStringFormat is kept.
    ''' </summary>
    Public Shared Function CreateStringFormatWithOptions(ByVal alignment As HorizontalAlignment, ByVal alignTop As Boolean) As StringFormat
        Dim format As StringFormat = CreateStringFormat(alignment)
        If alignTop Then
            format.LineAlignment = StringAlignment.Near
        End If
        Return format
    End Function

    Public Shared Function CreateContentStringFormat(ByVal alignment As ContentAlignment) As StringFormat
        Dim format As StringFormat = StringFormat.GenericDefault
        Select Case alignment
            Case ContentAlignment.BottomCenter
                format.LineAlignment = StringAlignment.Far
                format.Alignment = StringAlignment.Center
            Case ContentAlignment.BottomLeft
                format.LineAlignment = StringAlignment.Far
                format.Alignment = StringAlignment.Near
            Case ContentAlignment.BottomRight
                format.LineAlignment = StringAlignment.Far
                format.Alignment = StringAlignment.Far
            Case ContentAlignment.MiddleCenter
                format.LineAlignment = StringAlignment.Center
                format.Alignment = StringAlignment.Center
            Case ContentAlignment.MiddleLeft
                format.LineAlignment = StringAlignment.Center
                format.Alignment = StringAlignment.Near
            Case ContentAlignment.MiddleRight
                format.LineAlignment = StringAlignment.Center
                format.Alignment = StringAlignment.Far
            Case ContentAlignment.TopCenter
                format.LineAlignment = StringAlignment.Near
                format.Alignment = StringAlignment.Center
            Case ContentAlignment.TopLeft
                format.LineAlignment = StringAlignment.Near
                format.Alignment = StringAlignment.Near
            Case ContentAlignment.TopRight
                format.LineAlignment = StringAlignment.Near
                format.Alignment = StringAlignment.Far
        End Select
        ' NoWrap keeps the text on one line and NoClip lets it draw past the layout rectangle, so
        ' long text overflows rather than wrapping or being cut.
        format.FormatFlags = format.FormatFlags Or StringFormatFlags.NoClip Or StringFormatFlags.NoWrap
        Return format
    End Function

    ''' <summary>
    ''' Returns the system metric for the frame a style draws. None, and any other value, takes no
    ''' space.
    ''' </summary>
    Public Shared Function GetBorderSize(ByVal style As BorderStyle) As Size
        Select Case style
            Case BorderStyle.Fixed3D
                Return SystemInformation.Border3DSize
            Case BorderStyle.FixedSingle
                Return SystemInformation.BorderSize
            Case Else
                Return New Size(0, 0)
        End Select
    End Function

    Public Shared Function GetBorderStyleSize(ByVal style As BorderStyle) As Size
        Select Case style
            Case BorderStyle.Fixed3D
                Return SystemInformation.Border3DSize
            Case BorderStyle.FixedSingle
                Return SystemInformation.BorderSize
            Case Else
                Return New Size(0, 0)
        End Select
    End Function

    ''' <summary>
    ''' The four two-edged styles use the 3D border metric and the single-edge and flat styles use
    ''' the plain border metric. Adjust or an unknown value gives an empty size.
    ''' </summary>
    Public Shared Function GetBorder3DSize(ByVal style As Border3DStyle) As Size
        Select Case style
            Case Border3DStyle.Bump, Border3DStyle.Etched, Border3DStyle.Raised, Border3DStyle.Sunken
                Return SystemInformation.Border3DSize
            Case Border3DStyle.Flat, Border3DStyle.RaisedInner, Border3DStyle.RaisedOuter, Border3DStyle.SunkenInner, Border3DStyle.SunkenOuter
                Return SystemInformation.BorderSize
            Case Border3DStyle.Adjust
                Return New Size(0, 0)
            Case Else
                Return New Size(0, 0)
        End Select
    End Function

    Public Shared Sub DrawBorder(ByVal g As Graphics, ByVal bounds As Rectangle, ByVal style As BorderStyle)
        DrawBorderInColor(g, bounds, style, SystemColors.WindowFrame)
    End Sub

    ''' <summary>
    ''' Fixed3D always draws a sunken border on all sides and ignores color. The color is used only
    ''' for FixedSingle, and None draws nothing.
    ''' </summary>
    Public Shared Sub DrawBorderInColor(ByVal g As Graphics, ByVal bounds As Rectangle, ByVal style As BorderStyle, ByVal color As Color)
        Select Case style
            Case BorderStyle.Fixed3D
                ControlPaint.DrawBorder3D(g, bounds, Border3DStyle.Sunken, Border3DSide.All)
            Case BorderStyle.FixedSingle
                ControlPaint.DrawBorder(g, bounds, color, ButtonBorderStyle.Solid)
        End Select
    End Sub

    ''' <summary>
    ''' With no image the area is only cleared to the control's back color. A layout not listed
    ''' below, such as Zoom, leaves the surface untouched.
    ''' </summary>
    Friend Shared Sub DrawBackgroundImage(ByVal g As Graphics, ByVal control As Control, ByVal bounds As Rectangle, ByVal image As Image, ByVal layout As BackgroundImageLayout)
        If image Is Nothing Then
            g.Clear(control.BackColor)
            Return
        End If

        Select Case layout
            Case BackgroundImageLayout.Center
                g.Clear(control.BackColor)
                Dim imageSize As Size = image.Size
                ' Integer division centres the image. With bounds (10,10,200,100) and a 50x40
                ' image, x = 10 + 150\2 = 85 and y = 10 + 60\2 = 40. A larger image gets negative
                ' offsets and overhangs evenly on both sides.
                g.DrawImageUnscaled(image, bounds.X + (bounds.Width - imageSize.Width) \ 2, bounds.Y + (bounds.Height - imageSize.Height) \ 2)
            Case BackgroundImageLayout.Tile
                ' The brush tiles from the Graphics origin, not from bounds, and it is disposed
                ' even if the fill fails. No clear is needed because the tiles cover the whole
                ' area.
                Dim brush As Brush = New TextureBrush(image)
                Try
                    g.FillRectangle(brush, bounds)
                Finally
                    brush.Dispose()
                End Try
            Case BackgroundImageLayout.Stretch
                g.DrawImage(image, bounds)
            Case BackgroundImageLayout.Normal
                g.Clear(control.BackColor)
                ' Normal draws the image at the top-left of bounds at its own size, and the clear
                ' before it makes any uncovered space show the back color.
                g.DrawImageUnscaled(image, bounds)
        End Select
    End Sub

    ''' <summary>
    ''' Fills bounds with the control's back color using a brush that is released in Finally.
    ''' </summary>
    Private Shared Sub FillBackground(ByVal g As Graphics, ByVal control As Control, ByVal bounds As Rectangle)
        Dim brush As Brush = New SolidBrush(control.BackColor)
        Try
            g.FillRectangle(brush, bounds)
        Finally
            brush.Dispose()
        End Try
    End Sub

End Class
