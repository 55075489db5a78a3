''' <summary>
''' How ImageFitter sizes a picture box against its container.
''' </summary>
Friend Enum ImageFitMode
    Normal
    StretchImage
    CenterImage
    Zoom
    Right
End Enum
