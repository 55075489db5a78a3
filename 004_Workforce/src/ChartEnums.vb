''' <summary>
''' The charts shown by ChartHostForm, named by the Graphs pane's links.
''' </summary>
Friend Enum PersonnelEventType
    EEOC
    Location
    Termination
    NewHired
End Enum

''' <summary>
''' Where a chart element is drawn relative to the plot.
''' </summary>
Friend Enum AnchorPoint
    None
    Top
    Far
End Enum

''' <summary>
''' When grid lines are drawn. ControlStyleSettings starts at None (0) and BeforeData (2).
''' </summary>
Friend Enum DrawAlignment
    None = 0
    BeforeData = 2
End Enum

''' <summary>
''' Border width of a chart element.
''' </summary>
Friend Enum BorderKind
    en
    BorderWidth_2px
End Enum

''' <summary>
''' How a chart area is filled.
''' </summary>
Friend Enum FillKind
    sm
    PathGradientBrush
End Enum

''' <summary>
''' The unit of a date scale.
''' </summary>
Friend Enum CalendarViewMode
    Month
End Enum

Namespace Global

    ''' <summary>
    ''' How a background is laid out or shaded (DrawingHelper, UC_LineChart).
    ''' </summary>
    Friend Enum BackgroundImageLayout
        Normal
        Tile
        Center
        Stretch
        NoGradient
    End Enum

End Namespace
