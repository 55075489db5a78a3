''' <summary>
''' Shared, mutable palette of 14 colors that accepts any non-negative index. An index past the end
''' wraps around, and each full wrap brightens the color by one per channel, capped at 255.
''' </summary>
Friend NotInheritable Class ColorPalette

    Private Shared paletteColors() As System.Drawing.Color = {Drawing.Color.Tomato, Drawing.Color.LimeGreen, Drawing.Color.Orange, Drawing.Color.DarkSeaGreen, Drawing.Color.SteelBlue, Drawing.Color.MediumOrchid,
                                                              Drawing.Color.Goldenrod, Drawing.Color.LightBlue, Drawing.Color.LightGreen, Drawing.Color.Coral, Drawing.Color.Aquamarine, Drawing.Color.DeepSkyBlue,
                                                              Drawing.Color.LightSalmon, Drawing.Color.SkyBlue}

    Public Shared Sub SetPaletteColor(ByVal index As Integer, ByVal newColor As Color)
        ' An out-of-range index is ignored. Because the array is shared, a change affects every
        ' later GetPaletteColor call.
        If index < 0 Or index >= paletteColors.Length Then Return
        paletteColors(index) = newColor
    End Sub

    Public Shared Function GetPaletteColor(ByVal index As Integer) As Color
        ' For example, index 15 gives 15 Mod 14 = 1 (LimeGreen) with one wrap, so (50,205,50)
        ' becomes (51,206,51). A negative index throws, because Mod keeps the sign.
        Dim rtnColor As Color = paletteColors(index Mod paletteColors.Length)
        Dim colorRotationCount As Integer = index \ paletteColors.Length
        If colorRotationCount > 0 Then
            rtnColor = Color.FromArgb(System.Math.Min(rtnColor.R + colorRotationCount, 255),
                                      System.Math.Min(rtnColor.G + colorRotationCount, 255),
                                      System.Math.Min(rtnColor.B + colorRotationCount, 255))
        End If
        Return rtnColor
    End Function

End Class
