' Stand-in for DevComponents.DotNetBar: the form, panel, tab, navigation pane, splitter, ribbon
' group and button classes, each built on the WinForms control it resembles. Office2007Form is a
' Form, PanelEx a Panel (it writes its Text, if any), TabControl shows one button per tab and
' the chosen tab's panel, NavigationPane shows its buttons under the chosen button's panel,
' ExpandableSplitter is a Splitter and ButtonX a Button that opens its sub-items as a menu.

Imports System.Collections.ObjectModel
Imports System.ComponentModel

Namespace DevComponents.DotNetBar

#Region " Office2007Form "

    ''' <summary>
    ''' Adds nothing to Form, so the window keeps the system title bar and frame, unlike DotNetBar,
    ''' whose Office2007Form draws its own Office 2007 styled frame.
    ''' </summary>
    Public Class Office2007Form
        Inherits Form
    End Class

#End Region

#Region " PanelEx "

    ''' <summary>A Panel with a held Style; a non-empty Text is written at its left.</summary>
    Public Class PanelEx
        Inherits Panel

        Private ReadOnly _style As New ItemStyle()
        Private _colorSchemeStyle As eDotNetBarStyle

        Public Sub New()
            Me.ResizeRedraw = True
        End Sub

        Public ReadOnly Property Style() As ItemStyle
            Get
                Return _style
            End Get
        End Property

        Public Property ColorSchemeStyle() As eDotNetBarStyle
            Get
                Return _colorSchemeStyle
            End Get
            Set(ByVal value As eDotNetBarStyle)
                _colorSchemeStyle = value
            End Set
        End Property

        Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
            MyBase.OnTextChanged(e)
            Invalidate()
        End Sub

        ''' <summary>
        ''' Only Text is painted here; Style and ColorSchemeStyle are held but never read, so no
        ''' gradient background or border appears, unlike DotNetBar, whose PanelEx paints these from
        ''' its Style.
        ''' </summary>
        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            If Not String.IsNullOrEmpty(Text) Then
                TextRenderer.DrawText(e.Graphics, Text, Font, ClientRectangle, ForeColor, _
                    TextFormatFlags.Left Or TextFormatFlags.VerticalCenter Or TextFormatFlags.EndEllipsis)
            End If
        End Sub

    End Class

#End Region

#Region " NavigationPane "

    ''' <summary>
    ''' A title panel on top, the buttons (Items) at the bottom and, between them, the
    ''' NavigationPanePanel whose ParentItem is the checked button. Clicking a button checks it,
    ''' unchecks the others, shows its panel and puts its text in the title.
    ''' </summary>
    Public Class NavigationPane
        Inherits Panel

        Private ReadOnly _titlePanel As New PanelEx()
        Private ReadOnly _buttons As New ToolStrip()
        Private ReadOnly _items As SubItemsCollection
        Private _itemPaddingTop As Integer
        Private _itemPaddingBottom As Integer
        Private _style As eDotNetBarStyle

        Public Sub New()
            _titlePanel.Dock = DockStyle.Top
            _titlePanel.Height = 24
            _buttons.Dock = DockStyle.Bottom
            _buttons.AutoSize = False
            _buttons.GripStyle = ToolStripGripStyle.Hidden
            _buttons.LayoutStyle = ToolStripLayoutStyle.VerticalStackWithOverflow
            _buttons.Height = 150
            _items = New SubItemsCollection(_buttons.Items)
            _items.ItemClicked = AddressOf SelectItem
            _items.ItemChanged = AddressOf OnItemChanged
            Me.Controls.Add(_titlePanel)
            Me.Controls.Add(_buttons)
        End Sub

        Public ReadOnly Property Items() As SubItemsCollection
            Get
                Return _items
            End Get
        End Property

        Public ReadOnly Property TitlePanel() As PanelEx
            Get
                Return _titlePanel
            End Get
        End Property

        Public Property NavigationBarHeight() As Integer
            Get
                Return _buttons.Height
            End Get
            Set(ByVal value As Integer)
                _buttons.Height = value
            End Set
        End Property

        ''' <summary>
        ''' ItemPaddingTop and ItemPaddingBottom are only held; the button strip's layout never
        ''' reads them, so the items keep the ToolStrip's own spacing.
        ''' </summary>
        Public Property ItemPaddingTop() As Integer
            Get
                Return _itemPaddingTop
            End Get
            Set(ByVal value As Integer)
                _itemPaddingTop = value
            End Set
        End Property

        Public Property ItemPaddingBottom() As Integer
            Get
                Return _itemPaddingBottom
            End Get
            Set(ByVal value As Integer)
                _itemPaddingBottom = value
            End Set
        End Property

        ''' <summary>
        ''' Only held; neither the title panel nor the button strip takes its look from this value.
        ''' </summary>
        Public Property Style() As eDotNetBarStyle
            Get
                Return _style
            End Get
            Set(ByVal value As eDotNetBarStyle)
                _style = value
            End Set
        End Property

        Protected Overrides Sub OnControlAdded(ByVal e As ControlEventArgs)
            MyBase.OnControlAdded(e)
            ' Title and buttons go to the back, so they dock before the panels fill the rest.
            If e.Control IsNot _titlePanel AndAlso e.Control IsNot _buttons Then
                _titlePanel.SendToBack()
                _buttons.SendToBack()
                ApplySelection()
            End If
        End Sub

        Private Sub SelectItem(ByVal item As BaseItem)
            Dim chosen As ButtonItem = TryCast(item, ButtonItem)
            If chosen Is Nothing Then Return
            For Each other As BaseItem In _items
                Dim button As ButtonItem = TryCast(other, ButtonItem)
                If button IsNot Nothing AndAlso button IsNot chosen AndAlso button.OptionGroup = chosen.OptionGroup Then
                    button.Checked = False
                End If
            Next
            chosen.Checked = True
            ApplySelection()
        End Sub

        Private Sub OnItemChanged(ByVal item As BaseItem)
            ApplySelection()
        End Sub

        ''' <summary>Shows the panel of the first checked button; with none checked nothing changes.</summary>
        Friend Sub ApplySelection()
            Dim chosen As ButtonItem = Nothing
            For Each item As BaseItem In _items
                Dim button As ButtonItem = TryCast(item, ButtonItem)
                If button IsNot Nothing AndAlso button.Checked Then
                    chosen = button
                    Exit For
                End If
            Next
            If chosen Is Nothing Then Return
            For Each child As Control In Me.Controls
                Dim panel As NavigationPanePanel = TryCast(child, NavigationPanePanel)
                If panel IsNot Nothing Then panel.Visible = (panel.ParentItem Is chosen)
            Next
            _titlePanel.Text = chosen.Text
        End Sub

    End Class

    ''' <summary>The panel a NavigationPane shows while its ParentItem button is checked.</summary>
    Public Class NavigationPanePanel
        Inherits PanelEx

        Private ReadOnly _colorScheme As New ColorScheme()
        Private _parentItem As BaseItem

        Public ReadOnly Property ColorScheme() As ColorScheme
            Get
                Return _colorScheme
            End Get
        End Property

        Public Property ParentItem() As BaseItem
            Get
                Return _parentItem
            End Get
            Set(ByVal value As BaseItem)
                _parentItem = value
                Dim pane As NavigationPane = TryCast(Parent, NavigationPane)
                If pane IsNot Nothing Then pane.ApplySelection()
            End Set
        End Property

    End Class

#End Region

#Region " TabControl "

    ''' <summary>
    ''' A row of tab buttons on top and, below it, the AttachedControl of the chosen tab; the other
    ''' tabs' controls are hidden. The first tab added is chosen until another is clicked.
    ''' </summary>
    Public Class TabControl
        Inherits Panel
        Implements ISupportInitialize

        Private ReadOnly _strip As New ToolStrip()
        Private ReadOnly _tabs As TabsCollection
        Private _selected As TabItem
        Private _canReorderTabs As Boolean
        Private _tabLayoutType As eTabLayoutType

        Public Sub New()
            _strip.Dock = DockStyle.Top
            _strip.GripStyle = ToolStripGripStyle.Hidden
            _tabs = New TabsCollection(Me)
            Me.Controls.Add(_strip)
        End Sub

        Public ReadOnly Property Tabs() As TabsCollection
            Get
                Return _tabs
            End Get
        End Property

        ''' <summary>
        ''' Only held; the tab buttons sit in a ToolStrip with no drag handling, so the user cannot
        ''' reorder tabs, which DotNetBar allows when this is True.
        ''' </summary>
        Public Property CanReorderTabs() As Boolean
            Get
                Return _canReorderTabs
            End Get
            Set(ByVal value As Boolean)
                _canReorderTabs = value
            End Set
        End Property

        ''' <summary>
        ''' Only held; the tabs always form one ToolStrip row, with no multiline wrapping and no
        ''' navigation box, whatever the value.
        ''' </summary>
        Public Property TabLayoutType() As eTabLayoutType
            Get
                Return _tabLayoutType
            End Get
            Set(ByVal value As eTabLayoutType)
                _tabLayoutType = value
            End Set
        End Property

        Friend ReadOnly Property Strip() As ToolStrip
            Get
                Return _strip
            End Get
        End Property

        Friend Sub SelectTab(ByVal tab As TabItem)
            _selected = tab
            ShowSelected()
        End Sub

        Friend Sub ShowSelected()
            If _selected Is Nothing OrElse Not _tabs.Contains(_selected) Then
                _selected = If(_tabs.Count > 0, _tabs(0), Nothing)
            End If
            For Each tab As TabItem In _tabs
                tab.Button.Checked = (tab Is _selected)
                If tab.AttachedControl IsNot Nothing Then tab.AttachedControl.Visible = (tab Is _selected)
            Next
        End Sub

        Protected Overrides Sub OnControlAdded(ByVal e As ControlEventArgs)
            MyBase.OnControlAdded(e)
            ' The tab row goes to the back, so it docks before the panels fill the rest.
            If e.Control IsNot _strip Then _strip.SendToBack()
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            ShowSelected()
        End Sub

    End Class

    ''' <summary>The tabs of a TabControl; each tab's button goes into the control's tab row.</summary>
    Public Class TabsCollection
        Inherits Collection(Of TabItem)

        Private ReadOnly _owner As TabControl

        Friend Sub New(ByVal owner As TabControl)
            _owner = owner
        End Sub

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As TabItem)
            MyBase.InsertItem(index, item)
            item.Parent = _owner
            _owner.Strip.Items.Insert(index, item.Button)
            _owner.ShowSelected()
        End Sub

        Protected Overrides Sub RemoveItem(ByVal index As Integer)
            Dim item As TabItem = Me(index)
            MyBase.RemoveItem(index)
            item.Parent = Nothing
            _owner.Strip.Items.Remove(item.Button)
            _owner.ShowSelected()
        End Sub

        Protected Overrides Sub SetItem(ByVal index As Integer, ByVal item As TabItem)
            RemoveItem(index)
            InsertItem(index, item)
        End Sub

        Protected Overrides Sub ClearItems()
            While Count > 0
                RemoveItem(Count - 1)
            End While
        End Sub

    End Class

    ''' <summary>A tab of a TabControl, shown as a button in its tab row.</summary>
    Public Class TabItem
        Inherits Component

        Private ReadOnly _button As New ToolStripButton()
        Private _attachedControl As Control
        Private _backColor As Color = Color.Empty
        Private _backColor2 As Color = Color.Empty
        Private _image As Image
        Private _name As String = String.Empty
        Private _predefinedColor As eTabItemColor

        Friend Parent As TabControl

        Public Sub New()
            AddHandler _button.Click, AddressOf OnButtonClick
        End Sub

        Public Sub New(ByVal container As IContainer)
            Me.New()
            container.Add(Me)
        End Sub

        Friend ReadOnly Property Button() As ToolStripButton
            Get
                Return _button
            End Get
        End Property

        Private Sub OnButtonClick(ByVal sender As Object, ByVal e As EventArgs)
            If Parent IsNot Nothing Then Parent.SelectTab(Me)
        End Sub

        ''' <summary>The control shown while this tab is chosen.</summary>
        Public Property AttachedControl() As Control
            Get
                Return _attachedControl
            End Get
            Set(ByVal value As Control)
                _attachedControl = value
                If Parent IsNot Nothing Then Parent.ShowSelected()
            End Set
        End Property

        Public Property Text() As String
            Get
                Return _button.Text
            End Get
            Set(ByVal value As String)
                _button.Text = value
            End Set
        End Property

        Public Property Image() As Image
            Get
                Return _image
            End Get
            Set(ByVal value As Image)
                _image = value
                _button.Image = value
            End Set
        End Property

        Public Property Name() As String
            Get
                Return _name
            End Get
            Set(ByVal value As String)
                _name = value
                _button.Name = value
            End Set
        End Property

        ''' <summary>
        ''' BackColor, BackColor2 and PredefinedColor are only held; the tab's ToolStripButton is
        ''' never given them, so they do not tint the tab.
        ''' </summary>
        Public Property BackColor() As Color
            Get
                Return _backColor
            End Get
            Set(ByVal value As Color)
                _backColor = value
            End Set
        End Property

        Public Property BackColor2() As Color
            Get
                Return _backColor2
            End Get
            Set(ByVal value As Color)
                _backColor2 = value
            End Set
        End Property

        Public Property PredefinedColor() As eTabItemColor
            Get
                Return _predefinedColor
            End Get
            Set(ByVal value As eTabItemColor)
                _predefinedColor = value
            End Set
        End Property

    End Class

    ''' <summary>The panel of a tab.</summary>
    Public Class TabControlPanel
        Inherits PanelEx

        Private _tabItem As TabItem

        Public Property TabItem() As TabItem
            Get
                Return _tabItem
            End Get
            Set(ByVal value As TabItem)
                _tabItem = value
            End Set
        End Property

    End Class

#End Region

#Region " ExpandableSplitter "

    ''' <summary>
    ''' Behaves and draws as a plain WinForms Splitter, with no expand button or grip, and a click
    ''' never collapses ExpandableControl, unlike DotNetBar's ExpandableSplitter.
    ''' </summary>
    Public Class ExpandableSplitter
        Inherits Splitter

        Private _style As eSplitterStyle

        Public Property Style() As eSplitterStyle
            Get
                Return _style
            End Get
            Set(ByVal value As eSplitterStyle)
                _style = value
            End Set
        End Property

        ' The control it collapses and its colours: only held.
        Public Property ExpandableControl() As Control
        Public Property BackColor2() As Color
        Public Property ExpandFillColor() As Color
        Public Property ExpandLineColor() As Color
        Public Property GripDarkColor() As Color
        Public Property GripLightColor() As Color
        Public Property HotBackColor() As Color
        Public Property HotBackColor2() As Color
        Public Property HotExpandFillColor() As Color
        Public Property HotExpandLineColor() As Color
        Public Property HotGripDarkColor() As Color
        Public Property HotGripLightColor() As Color
        Public Property BackColorSchemePart() As eColorSchemePart
        Public Property BackColor2SchemePart() As eColorSchemePart
        Public Property ExpandFillColorSchemePart() As eColorSchemePart
        Public Property ExpandLineColorSchemePart() As eColorSchemePart
        Public Property GripDarkColorSchemePart() As eColorSchemePart
        Public Property GripLightColorSchemePart() As eColorSchemePart
        Public Property HotBackColorSchemePart() As eColorSchemePart
        Public Property HotBackColor2SchemePart() As eColorSchemePart
        Public Property HotExpandFillColorSchemePart() As eColorSchemePart
        Public Property HotExpandLineColorSchemePart() As eColorSchemePart
        Public Property HotGripDarkColorSchemePart() As eColorSchemePart
        Public Property HotGripLightColorSchemePart() As eColorSchemePart

    End Class

#End Region

#Region " RibbonTabItemGroup "

    ''' <summary>A ribbon tab group's settings; only held.</summary>
    Public Class RibbonTabItemGroup
        Inherits Component

        Private ReadOnly _style As New ElementStyle()
        Private _color As eRibbonTabGroupColor
        Private _groupTitle As String = String.Empty
        Private _name As String = String.Empty

        Public ReadOnly Property Style() As ElementStyle
            Get
                Return _style
            End Get
        End Property

        Public Property Color() As eRibbonTabGroupColor
            Get
                Return _color
            End Get
            Set(ByVal value As eRibbonTabGroupColor)
                _color = value
            End Set
        End Property

        Public Property GroupTitle() As String
            Get
                Return _groupTitle
            End Get
            Set(ByVal value As String)
                _groupTitle = value
            End Set
        End Property

        Public Property Name() As String
            Get
                Return _name
            End Get
            Set(ByVal value As String)
                _name = value
            End Set
        End Property

    End Class

#End Region

#Region " ButtonX "

    ''' <summary>
    ''' A Button. When it has SubItems, a click or Expanded = True opens them as a menu below it;
    ''' Click is raised as for any button.
    ''' </summary>
    Public Class ButtonX
        Inherits Button

        Private ReadOnly _menu As New ContextMenuStrip()
        Private ReadOnly _subItems As SubItemsCollection

        Public Sub New()
            _subItems = New SubItemsCollection(_menu.Items)
            Me.TextImageRelation = TextImageRelation.ImageBeforeText
        End Sub

        Public ReadOnly Property SubItems() As SubItemsCollection
            Get
                Return _subItems
            End Get
        End Property

        Public Property Expanded() As Boolean
            Get
                Return _menu.Visible
            End Get
            Set(ByVal value As Boolean)
                If value Then
                    If _subItems.Count > 0 AndAlso Not _menu.Visible Then _menu.Show(Me, New Point(0, Height))
                Else
                    _menu.Close()
                End If
            End Set
        End Property

        Protected Overrides Sub OnClick(ByVal e As EventArgs)
            If _subItems.Count > 0 Then Expanded = True
            MyBase.OnClick(e)
        End Sub

    End Class

#End Region

End Namespace
