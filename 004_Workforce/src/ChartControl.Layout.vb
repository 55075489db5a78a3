Partial Friend NotInheritable Class ChartControl

#Region "Layout"
    ''' <summary>
    ''' Places the three bar rows: the category names take the left third, the scale and the title
    ''' take the lines under the bars.
    ''' </summary>
    Private Sub AdjustChartSizeAndPosition()
        Dim titleHeight As Integer = If(String.IsNullOrEmpty(Text), 0, Font.Height + 5)
        clientArea = New Rectangle(Width \ 3, 5, Width - Width \ 3 - 15, Height - 15 - Font.Height - titleHeight)

        Dim rowHeight As Single = clientArea.Height / 3.0F
        YVolumeRectHeight = CInt(rowHeight * 0.6F)
        YVolumeRect.Clear()
        For row As Integer = 0 To 2
            YVolumeRect.Add(New RectangleF(0, clientArea.Top + row * rowHeight + (rowHeight - YVolumeRectHeight) / 2.0F, clientArea.Left - 5, YVolumeRectHeight))
        Next
    End Sub
#End Region

End Class
