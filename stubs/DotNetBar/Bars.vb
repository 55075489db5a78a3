' Stand-in for DevComponents.DotNetBar: Bar, ItemPanel, DockSite, DocumentDockContainer and
' DotNetBarManager. Bar and ItemPanel are WinForms ToolStrips that show their items as clickable
' menu items (sub-items as drop-downs); DockSite is a Panel; DotNetBarManager only holds its dock
' sites and settings.

Imports System.ComponentModel

Namespace DevComponents.DotNetBar

#Region " Bar "

    ''' <summary>
    ''' A menu bar, toolbar or status bar: a ToolStrip placed where the designer puts it (not
    ''' docked unless Dock is set). Items lists the bar items; the strip shows them.
    ''' </summary>
    Public Class Bar
        Inherits ToolStrip
        Implements ISupportInitialize

        Private ReadOnly _items As SubItemsCollection
        Private _dockLine As Integer
        Private _dockOffset As Integer
        Private _dockSide As eDockSide
        Private _grabHandleStyle As eGrabHandleStyle
        Private _itemSpacing As Integer
        Private _lockDockPosition As Boolean
        Private _menuBar As Boolean
        Private _style As eDotNetBarStyle

        ''' <summary>
        ''' In DotNetBar, DockSide, DockLine and DockOffset place the bar in its dock site, and
        ''' Style and MenuBar change how it looks and acts. This stub keeps the bar undocked with a
        ''' hidden grip, and those properties, GrabHandleStyle, LockDockPosition and ItemSpacing are
        ''' only stored.
        ''' </summary>
        Public Sub New()
            MyBase.New()
            _items = New SubItemsCollection(MyBase.Items)
            Me.Dock = DockStyle.None
            Me.GripStyle = ToolStripGripStyle.Hidden
        End Sub

        Public Shadows ReadOnly Property Items() As SubItemsCollection
            Get
                Return _items
            End Get
        End Property

        Public Property DockLine() As Integer
            Get
                Return _dockLine
            End Get
            Set(ByVal value As Integer)
                _dockLine = value
            End Set
        End Property

        Public Property DockOffset() As Integer
            Get
                Return _dockOffset
            End Get
            Set(ByVal value As Integer)
                _dockOffset = value
            End Set
        End Property

        Public Property DockSide() As eDockSide
            Get
                Return _dockSide
            End Get
            Set(ByVal value As eDockSide)
                _dockSide = value
            End Set
        End Property

        Public Property GrabHandleStyle() As eGrabHandleStyle
            Get
                Return _grabHandleStyle
            End Get
            Set(ByVal value As eGrabHandleStyle)
                _grabHandleStyle = value
            End Set
        End Property

        Public Property ItemSpacing() As Integer
            Get
                Return _itemSpacing
            End Get
            Set(ByVal value As Integer)
                _itemSpacing = value
            End Set
        End Property

        Public Property LockDockPosition() As Boolean
            Get
                Return _lockDockPosition
            End Get
            Set(ByVal value As Boolean)
                _lockDockPosition = value
            End Set
        End Property

        Public Property MenuBar() As Boolean
            Get
                Return _menuBar
            End Get
            Set(ByVal value As Boolean)
                _menuBar = value
            End Set
        End Property

        Public Property Style() As eDotNetBarStyle
            Get
                Return _style
            End Get
            Set(ByVal value As eDotNetBarStyle)
                _style = value
            End Set
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            _items.Rebuild()
        End Sub

    End Class

#End Region

#Region " ItemPanel "

    ''' <summary>
    ''' A panel of buttons (the record views' navigation list): a ToolStrip of the given size that
    ''' stacks its items vertically when LayoutOrientation is Vertical.
    ''' </summary>
    Public Class ItemPanel
        Inherits ToolStrip

        Private ReadOnly _items As SubItemsCollection
        ''' <summary>
        ''' The style is held but never painted in this stub, unlike DotNetBar's ItemPanel, which
        ''' draws its background from it.
        ''' </summary>
        Private ReadOnly _backgroundStyle As New ElementStyle()
        Private _layoutOrientation As eOrientation = eOrientation.Horizontal
        Private _licenseKey As String = String.Empty

        Public Sub New()
            MyBase.New()
            _items = New SubItemsCollection(MyBase.Items)
            Me.Dock = DockStyle.None
            Me.AutoSize = False
            Me.GripStyle = ToolStripGripStyle.Hidden
            Me.LayoutStyle = ToolStripLayoutStyle.HorizontalStackWithOverflow
        End Sub

        Public Shadows ReadOnly Property Items() As SubItemsCollection
            Get
                Return _items
            End Get
        End Property

        Public ReadOnly Property BackgroundStyle() As ElementStyle
            Get
                Return _backgroundStyle
            End Get
        End Property

        Public Property LayoutOrientation() As eOrientation
            Get
                Return _layoutOrientation
            End Get
            Set(ByVal value As eOrientation)
                _layoutOrientation = value
                If value = eOrientation.Vertical Then
                    Me.LayoutStyle = ToolStripLayoutStyle.VerticalStackWithOverflow
                Else
                    Me.LayoutStyle = ToolStripLayoutStyle.HorizontalStackWithOverflow
                End If
            End Set
        End Property

        ''' <summary>Only stored.</summary>
        Public Property LicenseKey() As String
            Get
                Return _licenseKey
            End Get
            Set(ByVal value As String)
                _licenseKey = value
            End Set
        End Property

    End Class

#End Region

#Region " DockSite "

    ''' <summary>A docked area that holds bars: a Panel.</summary>
    Public Class DockSite
        Inherits Panel

        Private _documentDockContainer As DocumentDockContainer

        Public Property DocumentDockContainer() As DocumentDockContainer
            Get
                Return _documentDockContainer
            End Get
            Set(ByVal value As DocumentDockContainer)
                _documentDockContainer = value
            End Set
        End Property

    End Class

    ''' <summary>The document layout of a DockSite; nothing is laid out by it here.</summary>
    Public Class DocumentDockContainer
    End Class

#End Region

#Region " DotNetBarManager "

    ''' <summary>
    ''' Holds the form's dock sites and bar settings. There are no stored bar definitions here, so
    ''' ForceDefinitionLoad leaves the bars as the designer code built them.
    ''' </summary>
    Public Class DotNetBarManager
        Inherits Component

        Private ReadOnly _autoDispatchShortcuts As New ShortcutsCollection()
        Private _topDockSite, _bottomDockSite, _leftDockSite, _rightDockSite As DockSite
        Private _toolbarTopDockSite, _toolbarBottomDockSite, _toolbarLeftDockSite, _toolbarRightDockSite As DockSite
        Private _definitionName As String = String.Empty
        Private _enableFullSizeDock As Boolean = True
        Private _licenseKey As String = String.Empty
        Private _parentForm As Form
        Private _style As eDotNetBarStyle

        Public Sub New(ByVal container As IContainer)
            container.Add(Me)
        End Sub

        Public ReadOnly Property AutoDispatchShortcuts() As ShortcutsCollection
            Get
                Return _autoDispatchShortcuts
            End Get
        End Property

        Public Property TopDockSite() As DockSite
            Get
                Return _topDockSite
            End Get
            Set(ByVal value As DockSite)
                _topDockSite = value
            End Set
        End Property

        Public Property BottomDockSite() As DockSite
            Get
                Return _bottomDockSite
            End Get
            Set(ByVal value As DockSite)
                _bottomDockSite = value
            End Set
        End Property

        Public Property LeftDockSite() As DockSite
            Get
                Return _leftDockSite
            End Get
            Set(ByVal value As DockSite)
                _leftDockSite = value
            End Set
        End Property

        Public Property RightDockSite() As DockSite
            Get
                Return _rightDockSite
            End Get
            Set(ByVal value As DockSite)
                _rightDockSite = value
            End Set
        End Property

        Public Property ToolbarTopDockSite() As DockSite
            Get
                Return _toolbarTopDockSite
            End Get
            Set(ByVal value As DockSite)
                _toolbarTopDockSite = value
            End Set
        End Property

        Public Property ToolbarBottomDockSite() As DockSite
            Get
                Return _toolbarBottomDockSite
            End Get
            Set(ByVal value As DockSite)
                _toolbarBottomDockSite = value
            End Set
        End Property

        Public Property ToolbarLeftDockSite() As DockSite
            Get
                Return _toolbarLeftDockSite
            End Get
            Set(ByVal value As DockSite)
                _toolbarLeftDockSite = value
            End Set
        End Property

        Public Property ToolbarRightDockSite() As DockSite
            Get
                Return _toolbarRightDockSite
            End Get
            Set(ByVal value As DockSite)
                _toolbarRightDockSite = value
            End Set
        End Property

        Public Property DefinitionName() As String
            Get
                Return _definitionName
            End Get
            Set(ByVal value As String)
                _definitionName = value
            End Set
        End Property

        Public Property EnableFullSizeDock() As Boolean
            Get
                Return _enableFullSizeDock
            End Get
            Set(ByVal value As Boolean)
                _enableFullSizeDock = value
            End Set
        End Property

        ''' <summary>Only stored.</summary>
        Public Property LicenseKey() As String
            Get
                Return _licenseKey
            End Get
            Set(ByVal value As String)
                _licenseKey = value
            End Set
        End Property

        Public Property ParentForm() As Form
            Get
                Return _parentForm
            End Get
            Set(ByVal value As Form)
                _parentForm = value
            End Set
        End Property

        Public Property Style() As eDotNetBarStyle
            Get
                Return _style
            End Get
            Set(ByVal value As eDotNetBarStyle)
                _style = value
            End Set
        End Property

        ''' <summary>No bar definitions are stored in this stand-in: nothing is loaded or changed.</summary>
        Public Sub ForceDefinitionLoad()
        End Sub

    End Class

#End Region

End Namespace
