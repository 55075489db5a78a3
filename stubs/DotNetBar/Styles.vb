' Stand-in for DevComponents.DotNetBar: the style objects (ColorEx, ItemStyle, ElementStyle,
' ColorScheme) and the enumerations that the program's designer code sets. Style values are only
' held; nothing is drawn from them. Each enumeration has the members the program names.

Namespace DevComponents.DotNetBar

#Region " Style objects "

    ''' <summary>A colour given either directly or as a part of the colour scheme.</summary>
    Public Class ColorEx
        Private _color As System.Drawing.Color = System.Drawing.Color.Empty
        Private _colorSchemePart As eColorSchemePart

        Public Property Color() As System.Drawing.Color
            Get
                Return _color
            End Get
            Set(ByVal value As System.Drawing.Color)
                _color = value
            End Set
        End Property

        Public Property ColorSchemePart() As eColorSchemePart
            Get
                Return _colorSchemePart
            End Get
            Set(ByVal value As eColorSchemePart)
                _colorSchemePart = value
            End Set
        End Property
    End Class

    ''' <summary>The Style of PanelEx and the panels built on it.</summary>
    Public Class ItemStyle
        Private ReadOnly _backColor1 As New ColorEx()
        Private ReadOnly _backColor2 As New ColorEx()
        Private ReadOnly _borderColor As New ColorEx()
        Private ReadOnly _foreColor As New ColorEx()
        Private _alignment As StringAlignment = StringAlignment.Near
        Private _border As eBorderType
        Private _borderSide As eBorderSide
        Private _gradientAngle As Integer
        Private _marginLeft As Integer

        Public ReadOnly Property BackColor1() As ColorEx
            Get
                Return _backColor1
            End Get
        End Property

        Public ReadOnly Property BackColor2() As ColorEx
            Get
                Return _backColor2
            End Get
        End Property

        Public ReadOnly Property BorderColor() As ColorEx
            Get
                Return _borderColor
            End Get
        End Property

        Public ReadOnly Property ForeColor() As ColorEx
            Get
                Return _foreColor
            End Get
        End Property

        Public Property Alignment() As StringAlignment
            Get
                Return _alignment
            End Get
            Set(ByVal value As StringAlignment)
                _alignment = value
            End Set
        End Property

        Public Property Border() As eBorderType
            Get
                Return _border
            End Get
            Set(ByVal value As eBorderType)
                _border = value
            End Set
        End Property

        Public Property BorderSide() As eBorderSide
            Get
                Return _borderSide
            End Get
            Set(ByVal value As eBorderSide)
                _borderSide = value
            End Set
        End Property

        Public Property GradientAngle() As Integer
            Get
                Return _gradientAngle
            End Get
            Set(ByVal value As Integer)
                _gradientAngle = value
            End Set
        End Property

        Public Property MarginLeft() As Integer
            Get
                Return _marginLeft
            End Get
            Set(ByVal value As Integer)
                _marginLeft = value
            End Set
        End Property
    End Class

    ''' <summary>The BackgroundStyle of ItemPanel and the Style of RibbonTabItemGroup.</summary>
    Public Class ElementStyle
        Private _backColor As System.Drawing.Color = System.Drawing.Color.Empty
        Private _backColor2 As System.Drawing.Color = System.Drawing.Color.Empty
        Private _borderColor As System.Drawing.Color = System.Drawing.Color.Empty
        Private _textColor As System.Drawing.Color = System.Drawing.Color.Empty
        Private _backColorGradientAngle As Integer
        Private _borderTop, _borderBottom, _borderLeft, _borderRight As eStyleBorderType
        Private _borderTopWidth, _borderBottomWidth, _borderLeftWidth, _borderRightWidth As Integer
        Private _paddingTop, _paddingBottom, _paddingLeft, _paddingRight As Integer
        Private _textAlignment, _textLineAlignment As eStyleTextAlignment

        Public Property BackColor() As System.Drawing.Color
            Get
                Return _backColor
            End Get
            Set(ByVal value As System.Drawing.Color)
                _backColor = value
            End Set
        End Property

        Public Property BackColor2() As System.Drawing.Color
            Get
                Return _backColor2
            End Get
            Set(ByVal value As System.Drawing.Color)
                _backColor2 = value
            End Set
        End Property

        Public Property BackColorGradientAngle() As Integer
            Get
                Return _backColorGradientAngle
            End Get
            Set(ByVal value As Integer)
                _backColorGradientAngle = value
            End Set
        End Property

        Public Property BorderColor() As System.Drawing.Color
            Get
                Return _borderColor
            End Get
            Set(ByVal value As System.Drawing.Color)
                _borderColor = value
            End Set
        End Property

        Public Property BorderTop() As eStyleBorderType
            Get
                Return _borderTop
            End Get
            Set(ByVal value As eStyleBorderType)
                _borderTop = value
            End Set
        End Property

        Public Property BorderBottom() As eStyleBorderType
            Get
                Return _borderBottom
            End Get
            Set(ByVal value As eStyleBorderType)
                _borderBottom = value
            End Set
        End Property

        Public Property BorderLeft() As eStyleBorderType
            Get
                Return _borderLeft
            End Get
            Set(ByVal value As eStyleBorderType)
                _borderLeft = value
            End Set
        End Property

        Public Property BorderRight() As eStyleBorderType
            Get
                Return _borderRight
            End Get
            Set(ByVal value As eStyleBorderType)
                _borderRight = value
            End Set
        End Property

        Public Property BorderTopWidth() As Integer
            Get
                Return _borderTopWidth
            End Get
            Set(ByVal value As Integer)
                _borderTopWidth = value
            End Set
        End Property

        Public Property BorderBottomWidth() As Integer
            Get
                Return _borderBottomWidth
            End Get
            Set(ByVal value As Integer)
                _borderBottomWidth = value
            End Set
        End Property

        Public Property BorderLeftWidth() As Integer
            Get
                Return _borderLeftWidth
            End Get
            Set(ByVal value As Integer)
                _borderLeftWidth = value
            End Set
        End Property

        Public Property BorderRightWidth() As Integer
            Get
                Return _borderRightWidth
            End Get
            Set(ByVal value As Integer)
                _borderRightWidth = value
            End Set
        End Property

        Public Property PaddingTop() As Integer
            Get
                Return _paddingTop
            End Get
            Set(ByVal value As Integer)
                _paddingTop = value
            End Set
        End Property

        Public Property PaddingBottom() As Integer
            Get
                Return _paddingBottom
            End Get
            Set(ByVal value As Integer)
                _paddingBottom = value
            End Set
        End Property

        Public Property PaddingLeft() As Integer
            Get
                Return _paddingLeft
            End Get
            Set(ByVal value As Integer)
                _paddingLeft = value
            End Set
        End Property

        Public Property PaddingRight() As Integer
            Get
                Return _paddingRight
            End Get
            Set(ByVal value As Integer)
                _paddingRight = value
            End Set
        End Property

        Public Property TextColor() As System.Drawing.Color
            Get
                Return _textColor
            End Get
            Set(ByVal value As System.Drawing.Color)
                _textColor = value
            End Set
        End Property

        Public Property TextAlignment() As eStyleTextAlignment
            Get
                Return _textAlignment
            End Get
            Set(ByVal value As eStyleTextAlignment)
                _textAlignment = value
            End Set
        End Property

        Public Property TextLineAlignment() As eStyleTextAlignment
            Get
                Return _textLineAlignment
            End Get
            Set(ByVal value As eStyleTextAlignment)
                _textLineAlignment = value
            End Set
        End Property
    End Class

    ''' <summary>The ColorScheme of NavigationPanePanel.</summary>
    Public Class ColorScheme
        Private _itemDesignTimeBorder As System.Drawing.Color = System.Drawing.Color.Empty

        Public Property ItemDesignTimeBorder() As System.Drawing.Color
            Get
                Return _itemDesignTimeBorder
            End Get
            Set(ByVal value As System.Drawing.Color)
                _itemDesignTimeBorder = value
            End Set
        End Property
    End Class

#End Region

#Region " Enumerations "

    <Flags()> _
    Public Enum eBorderSide
        Left = 1
        Right = 2
        Top = 4
        Bottom = 8
    End Enum

    Public Enum eBorderType
        SingleLine = 1
        RaisedInner = 2
    End Enum

    Public Enum eButtonStyle
        ImageAndText = 1
    End Enum

    Public Enum eColorSchemePart
        BarBackground = 1
        BarBackground2
        ItemPressedBackground
        ItemPressedBackground2
        ItemText
        PanelBackground
        PanelBackground2
        PanelBorder
        PanelText
    End Enum

    Public Enum eDockSide
        Top = 1
    End Enum

    Public Enum eDotNetBarStyle
        Office2007 = 1
    End Enum

    Public Enum eGrabHandleStyle
        Office2003 = 1
        ResizeHandle = 2
    End Enum

    Public Enum eMenuVisibility
        VisibleAlways = 0
        VisibleIfRecentlyUsed = 1
    End Enum

    ''' <summary>Horizontal is the state of an ItemPanel whose orientation is not set.</summary>
    Public Enum eOrientation
        Horizontal = 0
        Vertical = 1
    End Enum

    Public Enum ePersonalizedMenus
        Both = 3
    End Enum

    Public Enum ePopupAnimation
        SystemDefault = 0
    End Enum

    Public Enum ePopupType
        ToolBar = 1
    End Enum

    Public Enum eRibbonTabGroupColor
        Green = 1
    End Enum

    ''' <summary>Each shortcut carries the WinForms key combination it stands for.</summary>
    Public Enum eShortcut
        CtrlA = Keys.Control Or Keys.A
        CtrlB = Keys.Control Or Keys.B
        CtrlC = Keys.Control Or Keys.C
        CtrlD = Keys.Control Or Keys.D
        CtrlF = Keys.Control Or Keys.F
        CtrlH = Keys.Control Or Keys.H
        CtrlI = Keys.Control Or Keys.I
        CtrlL = Keys.Control Or Keys.L
        CtrlN = Keys.Control Or Keys.N
        CtrlP = Keys.Control Or Keys.P
        CtrlU = Keys.Control Or Keys.U
        CtrlV = Keys.Control Or Keys.V
        CtrlX = Keys.Control Or Keys.X
        CtrlY = Keys.Control Or Keys.Y
        CtrlZ = Keys.Control Or Keys.Z
        Del = Keys.Delete
        F1 = Keys.F1
        F3 = Keys.F3
        Ins = Keys.Insert
    End Enum

    Public Enum eSplitterStyle
        Office2007 = 1
    End Enum

    Public Enum eStyleBorderType
        Solid = 1
        [Single] = 2
    End Enum

    Public Enum eStyleTextAlignment
        Near = 0
        Center = 1
    End Enum

    Public Enum eTabItemColor
        Yellow = 1
    End Enum

    Public Enum eTabLayoutType
        FixedWithNavigationBox = 1
        MultilineWithNavigationBox = 2
    End Enum

#End Region

End Namespace
