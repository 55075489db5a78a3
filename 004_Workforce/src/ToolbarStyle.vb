''' <summary>
''' The look of a ThemedToolStrip. The strip tests only for the first value (a bold, larger white
''' font on the overflow-button gradient); any other value paints it as a menu strip.
''' </summary>
Friend Enum ToolbarStyle
    Header = 0
End Enum
