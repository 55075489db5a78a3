' Stand-in for DevComponents.DotNetBar: the bar items (BaseItem, ButtonItem, LabelItem,
' ProgressBarItem, CustomizeItem) and their collections. Each shown item is backed by one
' WinForms ToolStripItem (a ButtonItem by a ToolStripMenuItem, so its sub-items open as a
' drop-down); the collection that holds the items puts those ToolStripItems into the strip,
' drop-down or menu that shows them, and rebuilds it whenever the items change.

Imports System.Collections.ObjectModel
Imports System.ComponentModel

Namespace DevComponents.DotNetBar

#Region " Collections "

    ''' <summary>
    ''' Items of a Bar, ItemPanel, NavigationPane, ButtonX or ButtonItem. The owner hands in the
    ''' ToolStripItemCollection that shows them; it is rebuilt from this list on every change.
    ''' </summary>
    Public Class SubItemsCollection
        Inherits Collection(Of BaseItem)

        Private ReadOnly _target As ToolStripItemCollection
        Private _suspended As Boolean

        ''' <summary>Called by a ButtonItem of this collection before it raises Click.</summary>
        Friend ItemClicked As Action(Of BaseItem)

        ''' <summary>Called when an item of this collection changes its Checked state.</summary>
        Friend ItemChanged As Action(Of BaseItem)

        Friend Sub New(ByVal target As ToolStripItemCollection)
            _target = target
        End Sub

        Public Sub AddRange(ByVal items As BaseItem())
            _suspended = True
            Try
                For Each item As BaseItem In items
                    Add(item)
                Next
            Finally
                _suspended = False
            End Try
            Rebuild()
        End Sub

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As BaseItem)
            item.Owner = Me
            MyBase.InsertItem(index, item)
            Rebuild()
        End Sub

        Protected Overrides Sub SetItem(ByVal index As Integer, ByVal item As BaseItem)
            Me(index).Owner = Nothing
            item.Owner = Me
            MyBase.SetItem(index, item)
            Rebuild()
        End Sub

        Protected Overrides Sub RemoveItem(ByVal index As Integer)
            Me(index).Owner = Nothing
            MyBase.RemoveItem(index)
            Rebuild()
        End Sub

        Protected Overrides Sub ClearItems()
            For Each item As BaseItem In Me
                item.Owner = Nothing
            Next
            MyBase.ClearItems()
            Rebuild()
        End Sub

        ''' <summary>Puts the shown items, with a separator before each group, into the target.</summary>
        Friend Sub Rebuild()
            If _suspended Then Return
            While _target.Count > 0
                _target.RemoveAt(_target.Count - 1)
            End While
            For Each item As BaseItem In Me
                Dim shown As ToolStripItem = item.StripItem
                If shown Is Nothing Then Continue For
                If item.BeginGroup AndAlso _target.Count > 0 Then _target.Add(item.Separator)
                _target.Add(shown)
            Next
        End Sub

    End Class

    ''' <summary>Shortcut keys of a ButtonItem or of the DotNetBarManager; only held.</summary>
    Public Class ShortcutsCollection
        Inherits Collection(Of eShortcut)
    End Class

#End Region

#Region " BaseItem "

    ''' <summary>Base of every bar item. Name, Text, Visible and Tooltip go to the shown item.</summary>
    Public MustInherit Class BaseItem
        Inherits Component

        Private _name As String = String.Empty
        Private _text As String = String.Empty
        Private _tooltip As String = String.Empty
        Private _globalName As String = String.Empty
        Private _visible As Boolean = True
        Private _beginGroup As Boolean
        Private _separator As ToolStripSeparator

        ''' <summary>The collection this item is in, if any.</summary>
        Friend Owner As SubItemsCollection

        ''' <summary>The WinForms item that shows this item; Nothing when it is not shown.</summary>
        Friend Overridable ReadOnly Property StripItem() As ToolStripItem
            Get
                Return Nothing
            End Get
        End Property

        Friend ReadOnly Property Separator() As ToolStripSeparator
            Get
                If _separator Is Nothing Then
                    _separator = New ToolStripSeparator()
                    _separator.Available = _visible
                End If
                Return _separator
            End Get
        End Property

        Public Property Name() As String
            Get
                Return _name
            End Get
            Set(ByVal value As String)
                _name = value
                If StripItem IsNot Nothing Then StripItem.Name = value
            End Set
        End Property

        Public Property Text() As String
            Get
                Return _text
            End Get
            Set(ByVal value As String)
                _text = value
                If StripItem IsNot Nothing Then StripItem.Text = value
            End Set
        End Property

        Public Property Tooltip() As String
            Get
                Return _tooltip
            End Get
            Set(ByVal value As String)
                _tooltip = value
                If StripItem IsNot Nothing Then StripItem.ToolTipText = value
            End Set
        End Property

        Public Property GlobalName() As String
            Get
                Return _globalName
            End Get
            Set(ByVal value As String)
                _globalName = value
            End Set
        End Property

        Public Property Visible() As Boolean
            Get
                Return _visible
            End Get
            Set(ByVal value As Boolean)
                _visible = value
                If StripItem IsNot Nothing Then StripItem.Available = value
                If _separator IsNot Nothing Then _separator.Available = value
            End Set
        End Property

        ''' <summary>True puts a separator before this item.</summary>
        Public Property BeginGroup() As Boolean
            Get
                Return _beginGroup
            End Get
            Set(ByVal value As Boolean)
                _beginGroup = value
                If Owner IsNot Nothing Then Owner.Rebuild()
            End Set
        End Property

    End Class

#End Region

#Region " ButtonItem "

    ''' <summary>
    ''' A clickable menu or toolbar item, shown as a ToolStripMenuItem. Its SubItems open as that
    ''' item's drop-down. Clicking it raises Click.
    ''' </summary>
    Public Class ButtonItem
        Inherits BaseItem

        Private ReadOnly _item As ToolStripMenuItem
        Private _subItems As SubItemsCollection
        Private _shortcuts As ShortcutsCollection
        Private _image As Image
        Private _disabledImage As Image
        Private _icon As Icon
        Private _imageIndex As Integer = -1
        Private _imagePaddingHorizontal As Integer
        Private _buttonStyle As eButtonStyle
        Private _category As String = String.Empty
        Private _optionGroup As String = String.Empty
        Private _globalItem As Boolean = True
        Private _menuVisibility As eMenuVisibility
        Private _personalizedMenus As ePersonalizedMenus
        Private _popupAnimation As ePopupAnimation

        Public Event Click As EventHandler

        Public Sub New()
            _item = New ToolStripMenuItem()
            AddHandler _item.Click, AddressOf OnItemClick
        End Sub

        Friend Overrides ReadOnly Property StripItem() As ToolStripItem
            Get
                Return _item
            End Get
        End Property

        Private Sub OnItemClick(ByVal sender As Object, ByVal e As EventArgs)
            If Owner IsNot Nothing AndAlso Owner.ItemClicked IsNot Nothing Then Owner.ItemClicked(Me)
            RaiseEvent Click(Me, e)
        End Sub

        Public ReadOnly Property SubItems() As SubItemsCollection
            Get
                If _subItems Is Nothing Then _subItems = New SubItemsCollection(_item.DropDownItems)
                Return _subItems
            End Get
        End Property

        Public ReadOnly Property Shortcuts() As ShortcutsCollection
            Get
                ' Shortcuts are only held here, so pressing them does not click the item, unlike
                ' DotNetBar, where they trigger it.
                If _shortcuts Is Nothing Then _shortcuts = New ShortcutsCollection()
                Return _shortcuts
            End Get
        End Property

        Public Property Checked() As Boolean
            Get
                Return _item.Checked
            End Get
            Set(ByVal value As Boolean)
                If _item.Checked = value Then Return
                _item.Checked = value
                If Owner IsNot Nothing AndAlso Owner.ItemChanged IsNot Nothing Then Owner.ItemChanged(Me)
            End Set
        End Property

        Public Property Enabled() As Boolean
            Get
                Return _item.Enabled
            End Get
            Set(ByVal value As Boolean)
                _item.Enabled = value
            End Set
        End Property

        Public Property Image() As Image
            Get
                Return _image
            End Get
            Set(ByVal value As Image)
                _image = value
                _item.Image = value
            End Set
        End Property

        ''' <summary>
        ''' DisabledImage, Icon and ImageIndex are only stored in this stub. Only Image reaches the
        ''' shown menu item, whereas DotNetBar's ButtonItem can display these as well.
        ''' </summary>
        Public Property DisabledImage() As Image
            Get
                Return _disabledImage
            End Get
            Set(ByVal value As Image)
                _disabledImage = value
            End Set
        End Property

        Public Property Icon() As Icon
            Get
                Return _icon
            End Get
            Set(ByVal value As Icon)
                _icon = value
            End Set
        End Property

        Public Property ImageIndex() As Integer
            Get
                Return _imageIndex
            End Get
            Set(ByVal value As Integer)
                _imageIndex = value
            End Set
        End Property

        Public Property ImagePaddingHorizontal() As Integer
            Get
                Return _imagePaddingHorizontal
            End Get
            Set(ByVal value As Integer)
                _imagePaddingHorizontal = value
            End Set
        End Property

        ''' <summary>
        ''' ButtonStyle is only stored here, so the menu item keeps WinForms' default image-and-text
        ''' display instead of following the chosen style as in DotNetBar.
        ''' </summary>
        Public Property ButtonStyle() As eButtonStyle
            Get
                Return _buttonStyle
            End Get
            Set(ByVal value As eButtonStyle)
                _buttonStyle = value
            End Set
        End Property

        Public Property Category() As String
            Get
                Return _category
            End Get
            Set(ByVal value As String)
                _category = value
            End Set
        End Property

        ''' <summary>Buttons of one option group in a NavigationPane are checked one at a time.</summary>
        Public Property OptionGroup() As String
            Get
                Return _optionGroup
            End Get
            Set(ByVal value As String)
                _optionGroup = value
            End Set
        End Property

        ''' <summary>
        ''' In DotNetBar a global item passes certain property changes on to items sharing its name.
        ''' Here GlobalItem and GlobalName are only stored, and nothing is passed on.
        ''' </summary>
        Public Property GlobalItem() As Boolean
            Get
                Return _globalItem
            End Get
            Set(ByVal value As Boolean)
                _globalItem = value
            End Set
        End Property

        ''' <summary>
        ''' MenuVisibility, PersonalizedMenus and PopupAnimation are only stored. The sub-items
        ''' always open as a plain ToolStrip drop-down, without DotNetBar's personalised menus or
        ''' popup animation.
        ''' </summary>
        Public Property MenuVisibility() As eMenuVisibility
            Get
                Return _menuVisibility
            End Get
            Set(ByVal value As eMenuVisibility)
                _menuVisibility = value
            End Set
        End Property

        Public Property PersonalizedMenus() As ePersonalizedMenus
            Get
                Return _personalizedMenus
            End Get
            Set(ByVal value As ePersonalizedMenus)
                _personalizedMenus = value
            End Set
        End Property

        Public Property PopupAnimation() As ePopupAnimation
            Get
                Return _popupAnimation
            End Get
            Set(ByVal value As ePopupAnimation)
                _popupAnimation = value
            End Set
        End Property

    End Class

#End Region

#Region " LabelItem "

    ''' <summary>A text item of a bar, shown as a ToolStripLabel.</summary>
    Public Class LabelItem
        Inherits BaseItem

        Private ReadOnly _label As New ToolStripLabel()
        Private _borderType As eBorderType
        Private _singleLineColor As Color = Color.Empty
        Private _stretch As Boolean

        Friend Overrides ReadOnly Property StripItem() As ToolStripItem
            Get
                Return _label
            End Get
        End Property

        Public Property ForeColor() As Color
            Get
                Return _label.ForeColor
            End Get
            Set(ByVal value As Color)
                _label.ForeColor = value
            End Set
        End Property

        Public Property Width() As Integer
            Get
                Return _label.Width
            End Get
            Set(ByVal value As Integer)
                _label.AutoSize = False
                _label.Width = value
            End Set
        End Property

        Public Property PaddingLeft() As Integer
            Get
                Return _label.Padding.Left
            End Get
            Set(ByVal value As Integer)
                _label.Padding = New Padding(value, _label.Padding.Top, _label.Padding.Right, _label.Padding.Bottom)
            End Set
        End Property

        Public Property PaddingRight() As Integer
            Get
                Return _label.Padding.Right
            End Get
            Set(ByVal value As Integer)
                _label.Padding = New Padding(_label.Padding.Left, _label.Padding.Top, value, _label.Padding.Bottom)
            End Set
        End Property

        ''' <summary>
        ''' BorderType, SingleLineColor and Stretch are only stored. The label is drawn with no
        ''' border and does not stretch to fill the bar, unlike DotNetBar's LabelItem.
        ''' </summary>
        Public Property BorderType() As eBorderType
            Get
                Return _borderType
            End Get
            Set(ByVal value As eBorderType)
                _borderType = value
            End Set
        End Property

        Public Property SingleLineColor() As Color
            Get
                Return _singleLineColor
            End Get
            Set(ByVal value As Color)
                _singleLineColor = value
            End Set
        End Property

        Public Property Stretch() As Boolean
            Get
                Return _stretch
            End Get
            Set(ByVal value As Boolean)
                _stretch = value
            End Set
        End Property

    End Class

#End Region

#Region " ProgressBarItem "

    ''' <summary>A progress bar item of a bar, shown as a ToolStripProgressBar.</summary>
    Public Class ProgressBarItem
        Inherits BaseItem

        Private ReadOnly _bar As New ToolStripProgressBar()
        Private _chunkColor As Color = Color.Empty
        Private _chunkColor2 As Color = Color.Empty
        Private _chunkGradientAngle As Single
        Private _menuVisibility As eMenuVisibility
        Private _recentlyUsed As Boolean

        Friend Overrides ReadOnly Property StripItem() As ToolStripItem
            Get
                Return _bar
            End Get
        End Property

        Public Property Maximum() As Integer
            Get
                Return _bar.Maximum
            End Get
            Set(ByVal value As Integer)
                _bar.Maximum = value
            End Set
        End Property

        Public Property Value() As Integer
            Get
                Return _bar.Value
            End Get
            Set(ByVal value As Integer)
                _bar.Value = value
            End Set
        End Property

        Public Property Width() As Integer
            Get
                Return _bar.Width
            End Get
            Set(ByVal value As Integer)
                _bar.AutoSize = False
                _bar.Width = value
            End Set
        End Property

        ''' <summary>
        ''' The chunk colours and gradient angle are only stored. WinForms paints the bar in its
        ''' system style, not in these colours as DotNetBar does.
        ''' </summary>
        Public Property ChunkColor() As Color
            Get
                Return _chunkColor
            End Get
            Set(ByVal value As Color)
                _chunkColor = value
            End Set
        End Property

        Public Property ChunkColor2() As Color
            Get
                Return _chunkColor2
            End Get
            Set(ByVal value As Color)
                _chunkColor2 = value
            End Set
        End Property

        Public Property ChunkGradientAngle() As Single
            Get
                Return _chunkGradientAngle
            End Get
            Set(ByVal value As Single)
                _chunkGradientAngle = value
            End Set
        End Property

        Public Property MenuVisibility() As eMenuVisibility
            Get
                Return _menuVisibility
            End Get
            Set(ByVal value As eMenuVisibility)
                _menuVisibility = value
            End Set
        End Property

        Public Property RecentlyUsed() As Boolean
            Get
                Return _recentlyUsed
            End Get
            Set(ByVal value As Boolean)
                _recentlyUsed = value
            End Set
        End Property

    End Class

#End Region

#Region " CustomizeItem "

    ''' <summary>The bar's customise drop-down. Its settings are held; it is not shown.</summary>
    Public Class CustomizeItem
        Inherits BaseItem

        Private _autoCollapseOnClick As Boolean
        Private _canCustomize As Boolean
        Private _popupAnimation As ePopupAnimation
        Private _popupType As ePopupType

        Public Property AutoCollapseOnClick() As Boolean
            Get
                Return _autoCollapseOnClick
            End Get
            Set(ByVal value As Boolean)
                _autoCollapseOnClick = value
            End Set
        End Property

        Public Property CanCustomize() As Boolean
            Get
                Return _canCustomize
            End Get
            Set(ByVal value As Boolean)
                _canCustomize = value
            End Set
        End Property

        Public Property PopupAnimation() As ePopupAnimation
            Get
                Return _popupAnimation
            End Get
            Set(ByVal value As ePopupAnimation)
                _popupAnimation = value
            End Set
        End Property

        Public Property PopupType() As ePopupType
            Get
                Return _popupType
            End Get
            Set(ByVal value As ePopupType)
                _popupType = value
            End Set
        End Property

    End Class

#End Region

End Namespace
