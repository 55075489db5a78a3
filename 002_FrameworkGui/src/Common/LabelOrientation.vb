Namespace Global.Common

    ''' <summary>
    ''' Where a labelled editor shows its caption. Left and Horizontal put the caption beside the
    ''' editor; every other value puts it above.
    ''' </summary>
    Public Enum LabelOrientation
        Top
        Left
        Horizontal
        Vertical
        TopLeft
        TextLabel
        Normal
    End Enum

End Namespace
