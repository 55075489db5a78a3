''' <summary>
''' Sizes a picture box inside its parent control according to a fit mode, then centers it there.
''' The image and container sizes are read first, the mode sets the box size and SizeMode, and the
''' box is then placed at half the leftover space on each axis. Any exception is swallowed.
''' </summary>
Friend NotInheritable Class ImageFitter

    Public Sub New()

    End Sub

    Public Shared Sub FitImage(ByVal targetParent As Control, ByVal ImageBox As PictureBox, ByVal mode As ImageFitMode)
        Try
            ImageBox.Visible = False 'to avoid flicker

            Dim ImageWidth As Integer = ImageBox.Image.Width
            Dim ImageHeight As Integer = ImageBox.Image.Height
            Dim x, y As Integer
            ' VB's "/" gives a Double here, so an 800x600 image yields 1.333.
            Dim ImageRatio As Double = ImageWidth / ImageHeight

            Dim ContainerWidth As Integer = targetParent.Width
            Dim ContainerHeight As Integer = targetParent.Height

            Select Case mode
                Case ImageFitMode.Normal
                    ImageBox.Width = ImageWidth
                    ImageBox.Height = ImageHeight
                    ImageBox.SizeMode = PictureBoxSizeMode.Normal
                Case ImageFitMode.StretchImage
                    ImageBox.Width = ContainerWidth
                    ImageBox.Height = ContainerHeight
                    ImageBox.SizeMode = PictureBoxSizeMode.StretchImage
                Case ImageFitMode.CenterImage
                    ImageBox.Width = ImageWidth
                    ImageBox.Height = ImageHeight
                    ImageBox.SizeMode = PictureBoxSizeMode.CenterImage
                Case ImageFitMode.Zoom
                    ' Fits the longer side first, then clamps the other. Example: an 800x600 image
                    ' in a 400x200 container gives width 400 and height 300. Since 300 exceeds
                    ' 200, the height becomes 200 and the width CInt(266.67)=267.
                    If ImageWidth >= ImageHeight Then
                        ImageBox.Width = ContainerWidth
                        ImageBox.Height = CInt(ImageBox.Width / ImageRatio)

                        If ImageBox.Height > ContainerHeight Then
                            ImageBox.Height = ContainerHeight
                            ImageBox.Width = CInt(ImageBox.Height * ImageRatio)
                        End If
                    Else
                        ImageBox.Height = ContainerHeight
                        ImageBox.Width = CInt(ImageBox.Height * ImageRatio)

                        If ImageBox.Width > ContainerWidth Then
                            ImageBox.Width = ContainerWidth
                            ImageBox.Height = CInt(ImageBox.Width / ImageRatio)
                        End If
                    End If
                    ' Stretching does not distort here, because the box already has the image's
                    ' aspect ratio.
                    ImageBox.SizeMode = PictureBoxSizeMode.StretchImage
                ' Unknown modes keep the current size, but the box is still centered below.
                Case Else
                    ' do nothing
            End Select

            Dim ImageBoxWidth = ImageBox.Width
            Dim ImageBoxHeight = ImageBox.Height

            ' This goes negative when the box is larger than the container, pushing it past the
            ' left or top edge. CInt rounds halves to even, so 66.5 becomes 66.
            x = CInt((ContainerWidth - ImageBoxWidth) / 2)
            y = CInt((ContainerHeight - ImageBoxHeight) / 2)

            ImageBox.Left = x
            ImageBox.Top = y
            ImageBox.Visible = True

        Catch ex As Exception
        End Try
    End Sub

End Class
