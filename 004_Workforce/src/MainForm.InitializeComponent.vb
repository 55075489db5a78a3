Partial Friend NotInheritable Class MainForm
    Inherits DevComponents.DotNetBar.Office2007Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me._components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainForm))
        Me.ContentTabPanel = New DevComponents.DotNetBar.TabControlPanel()
        Me.MainPanelEx = New DevComponents.DotNetBar.PanelEx()
        Me.ItemListView = New System.Windows.Forms.ListView()
        Me.IconImageList = New System.Windows.Forms.ImageList(Me._components)
        Me.FirstTab = New DevComponents.DotNetBar.TabItem(Me._components)
        Me.SecondTab = New DevComponents.DotNetBar.TabItem(Me._components)
        Me.ThirdTab = New DevComponents.DotNetBar.TabItem(Me._components)
        Me.HintToolTip = New System.Windows.Forms.ToolTip(Me._components)
        Me.ContainerPanel = New System.Windows.Forms.Panel()
        Me.SideHost = New ViewHost()
        Me.BarManager = New DevComponents.DotNetBar.DotNetBarManager(Me._components)
        Me.TopDockSite = New DevComponents.DotNetBar.DockSite()
        Me.LeftDockSite = New DevComponents.DotNetBar.DockSite()
        Me.RightDockSite = New DevComponents.DotNetBar.DockSite()
        Me.MainDockSite = New DevComponents.DotNetBar.DockSite()
        Me.RightPanelDockSite = New DevComponents.DotNetBar.DockSite()
        Me.BottomPanelDockSite = New DevComponents.DotNetBar.DockSite()
        Me.StatusDockSite = New DevComponents.DotNetBar.DockSite()
        Me.SecondaryBar = New DevComponents.DotNetBar.Bar()
        Me.MenuItem1 = New DevComponents.DotNetBar.ButtonItem()
        Me.MenuItem2 = New DevComponents.DotNetBar.ButtonItem()
        Me.MenuItem3 = New DevComponents.DotNetBar.ButtonItem()
        Me.MenuItem4 = New DevComponents.DotNetBar.ButtonItem()
        Me.MenuItem5 = New DevComponents.DotNetBar.ButtonItem()
        Me.MenuItem6 = New DevComponents.DotNetBar.ButtonItem()
        Me.MenuItem7 = New DevComponents.DotNetBar.ButtonItem()
        Me.MenuItem8 = New DevComponents.DotNetBar.ButtonItem()
        Me.MenuItem9 = New DevComponents.DotNetBar.ButtonItem()
        Me.NewItem = New DevComponents.DotNetBar.ButtonItem()
        Me.OpenItem = New DevComponents.DotNetBar.ButtonItem()
        Me.MenuItem10 = New DevComponents.DotNetBar.ButtonItem()
        Me.MenuItem11 = New DevComponents.DotNetBar.ButtonItem()
        Me.MenuItem12 = New DevComponents.DotNetBar.ButtonItem()
        Me.MenuItem13 = New DevComponents.DotNetBar.ButtonItem()
        Me.RedoItem = New DevComponents.DotNetBar.ButtonItem()
        Me.CopyItem = New DevComponents.DotNetBar.ButtonItem()
        Me.SerializeToggleItem = New DevComponents.DotNetBar.ButtonItem()
        Me.MenuItem14 = New DevComponents.DotNetBar.ButtonItem()
        Me.MenuItem15 = New DevComponents.DotNetBar.ButtonItem()
        Me.MenuItem16 = New DevComponents.DotNetBar.ButtonItem()
        Me.MenuItem17 = New DevComponents.DotNetBar.ButtonItem()
        Me.MenuItem18 = New DevComponents.DotNetBar.ButtonItem()
        Me.MenuItem19 = New DevComponents.DotNetBar.ButtonItem()
        Me.MenuItem20 = New DevComponents.DotNetBar.ButtonItem()
        Me.MenuItem21 = New DevComponents.DotNetBar.ButtonItem()
        Me.MenuItem22 = New DevComponents.DotNetBar.ButtonItem()
        Me.MenuItem23 = New DevComponents.DotNetBar.ButtonItem()
        Me.UndoItem = New DevComponents.DotNetBar.ButtonItem()
        Me.ReplaceItem = New DevComponents.DotNetBar.ButtonItem()
        Me.MenuItem24 = New DevComponents.DotNetBar.ButtonItem()
        Me.MenuItem25 = New DevComponents.DotNetBar.ButtonItem()
        Me.MenuItem26 = New DevComponents.DotNetBar.ButtonItem()
        Me.MenuItem27 = New DevComponents.DotNetBar.ButtonItem()
        Me.MenuItem28 = New DevComponents.DotNetBar.ButtonItem()
        Me.MenuItem29 = New DevComponents.DotNetBar.ButtonItem()
        Me.MenuItem30 = New DevComponents.DotNetBar.ButtonItem()
        Me.MenuItem31 = New DevComponents.DotNetBar.ButtonItem()
        Me.MenuItem32 = New DevComponents.DotNetBar.ButtonItem()
        Me.MenuItem33 = New DevComponents.DotNetBar.ButtonItem()
        Me.MenuItem34 = New DevComponents.DotNetBar.ButtonItem()
        Me.MenuItem35 = New DevComponents.DotNetBar.ButtonItem()
        Me.MenuItem36 = New DevComponents.DotNetBar.ButtonItem()
        Me.MenuItem37 = New DevComponents.DotNetBar.ButtonItem()
        Me.MenuItem38 = New DevComponents.DotNetBar.ButtonItem()
        Me.MenuItem39 = New DevComponents.DotNetBar.ButtonItem()
        Me.MenuItem40 = New DevComponents.DotNetBar.ButtonItem()
        Me.MenuItem41 = New DevComponents.DotNetBar.ButtonItem()
        Me.MenuItem42 = New DevComponents.DotNetBar.ButtonItem()
        Me.MenuItem43 = New DevComponents.DotNetBar.ButtonItem()
        Me.MenuItem44 = New DevComponents.DotNetBar.ButtonItem()
        Me.MenuItem45 = New DevComponents.DotNetBar.ButtonItem()
        Me.MenuItem46 = New DevComponents.DotNetBar.ButtonItem()
        Me.MenuItem47 = New DevComponents.DotNetBar.ButtonItem()
        Me.MenuItem48 = New DevComponents.DotNetBar.ButtonItem()
        Me.MenuItem49 = New DevComponents.DotNetBar.ButtonItem()
        Me.MenuItem50 = New DevComponents.DotNetBar.ButtonItem()
        Me.PasteItem = New DevComponents.DotNetBar.ButtonItem()
        Me.CutItem = New DevComponents.DotNetBar.ButtonItem()
        Me.MenuItem51 = New DevComponents.DotNetBar.ButtonItem()
        Me.SelectAllItem = New DevComponents.DotNetBar.ButtonItem()
        Me.ZoomItem = New DevComponents.DotNetBar.ButtonItem()
        Me.MenuItem52 = New DevComponents.DotNetBar.ButtonItem()
        Me.StandardBar = New DevComponents.DotNetBar.Bar()
        Me.FileMenuItem = New DevComponents.DotNetBar.ButtonItem()
        Me.MenuItem53 = New DevComponents.DotNetBar.ButtonItem()
        Me.ReportsItem = New DevComponents.DotNetBar.ButtonItem()
        Me.PreferencesItem = New DevComponents.DotNetBar.ButtonItem()
        Me.ColorSchemeItem = New DevComponents.DotNetBar.ButtonItem()
        Me.PrintItem = New DevComponents.DotNetBar.ButtonItem()
        Me.MenuItem54 = New DevComponents.DotNetBar.ButtonItem()
        Me.RefreshItem = New DevComponents.DotNetBar.ButtonItem()
        Me.ProgressBar = New DevComponents.DotNetBar.CustomizeItem()
        Me.MainBar = New DevComponents.DotNetBar.Bar()
        Me.MenuItem55 = New DevComponents.DotNetBar.ButtonItem()
        Me.MenuItem56 = New DevComponents.DotNetBar.ButtonItem()
        Me.SaveAsItem = New DevComponents.DotNetBar.ButtonItem()
        Me.CloseItem = New DevComponents.DotNetBar.ButtonItem()
        Me.StatusItem = New DevComponents.DotNetBar.CustomizeItem()
        Me.BottomDockSite = New DevComponents.DotNetBar.DockSite()
        Me.FileMenuItem2 = New DevComponents.DotNetBar.ButtonItem()
        Me.EditMenuItem = New DevComponents.DotNetBar.ButtonItem()
        Me.ViewMenuItem = New DevComponents.DotNetBar.ButtonItem()
        Me.ToolsMenuItem = New DevComponents.DotNetBar.ButtonItem()
        Me.HelpMenuItem = New DevComponents.DotNetBar.ButtonItem()
        Me.OpenButton = New DevComponents.DotNetBar.ButtonItem()
        Me.SaveButton = New DevComponents.DotNetBar.ButtonItem()
        Me.PrintButton = New DevComponents.DotNetBar.ButtonItem()
        Me.ExportButton = New DevComponents.DotNetBar.ButtonItem()
        Me.RefreshButton = New DevComponents.DotNetBar.ButtonItem()
        Me.SearchButton = New DevComponents.DotNetBar.ButtonItem()
        Me.MainBar2 = New DevComponents.DotNetBar.Bar()
        Me.StatusLabel = New DevComponents.DotNetBar.LabelItem()
        Me.InfoLabel = New DevComponents.DotNetBar.LabelItem()
        Me.ProgressItem = New DevComponents.DotNetBar.ProgressBarItem()
        Me.MenuButton1 = New DevComponents.DotNetBar.ButtonItem()
        Me.MenuButton2 = New DevComponents.DotNetBar.ButtonItem()
        Me.MenuButton3 = New DevComponents.DotNetBar.ButtonItem()
        Me.MenuButton4 = New DevComponents.DotNetBar.ButtonItem()
        Me.MenuButton5 = New DevComponents.DotNetBar.ButtonItem()
        Me.MenuButton6 = New DevComponents.DotNetBar.ButtonItem()
        Me.MenuButton7 = New DevComponents.DotNetBar.ButtonItem()
        Me.MenuButton8 = New DevComponents.DotNetBar.ButtonItem()
        Me.MenuButton9 = New DevComponents.DotNetBar.ButtonItem()
        Me.MenuButton10 = New DevComponents.DotNetBar.ButtonItem()
        Me.MenuButton11 = New DevComponents.DotNetBar.ButtonItem()
        Me.MenuButton12 = New DevComponents.DotNetBar.ButtonItem()
        Me.MenuButton13 = New DevComponents.DotNetBar.ButtonItem()
        Me.MenuButton14 = New DevComponents.DotNetBar.ButtonItem()
        Me.MenuButton15 = New DevComponents.DotNetBar.ButtonItem()
        Me.MenuButton16 = New DevComponents.DotNetBar.ButtonItem()
        Me.MenuButton17 = New DevComponents.DotNetBar.ButtonItem()
        Me.MenuButton18 = New DevComponents.DotNetBar.ButtonItem()
        Me.MenuButton19 = New DevComponents.DotNetBar.ButtonItem()
        Me.MenuButton20 = New DevComponents.DotNetBar.ButtonItem()
        Me.MenuButton21 = New DevComponents.DotNetBar.ButtonItem()
        Me.MenuButton22 = New DevComponents.DotNetBar.ButtonItem()
        Me.MenuButton23 = New DevComponents.DotNetBar.ButtonItem()
        Me.MenuButton24 = New DevComponents.DotNetBar.ButtonItem()
        Me.MenuButton25 = New DevComponents.DotNetBar.ButtonItem()
        Me.MenuButton26 = New DevComponents.DotNetBar.ButtonItem()
        Me.MenuButton27 = New DevComponents.DotNetBar.ButtonItem()
        Me.MenuButton28 = New DevComponents.DotNetBar.ButtonItem()
        Me.MenuButton29 = New DevComponents.DotNetBar.ButtonItem()
        Me.MenuButton30 = New DevComponents.DotNetBar.ButtonItem()
        Me.MenuButton31 = New DevComponents.DotNetBar.ButtonItem()
        Me.MenuButton32 = New DevComponents.DotNetBar.ButtonItem()
        Me.MenuButton33 = New DevComponents.DotNetBar.ButtonItem()
        Me.MenuButton34 = New DevComponents.DotNetBar.ButtonItem()
        Me.MenuButton35 = New DevComponents.DotNetBar.ButtonItem()
        Me.MenuButton36 = New DevComponents.DotNetBar.ButtonItem()
        Me.MenuButton37 = New DevComponents.DotNetBar.ButtonItem()
        Me.MenuButton38 = New DevComponents.DotNetBar.ButtonItem()
        Me.MenuButton39 = New DevComponents.DotNetBar.ButtonItem()
        Me.MenuButton40 = New DevComponents.DotNetBar.ButtonItem()
        Me.MenuButton41 = New DevComponents.DotNetBar.ButtonItem()
        Me.MenuButton42 = New DevComponents.DotNetBar.ButtonItem()
        Me.MenuButton43 = New DevComponents.DotNetBar.ButtonItem()
        Me.MenuButton44 = New DevComponents.DotNetBar.ButtonItem()
        Me.MenuButton45 = New DevComponents.DotNetBar.ButtonItem()
        Me.ToolbarHost = New CaptionControl()
        Me.ResultsSplitter = New DevComponents.DotNetBar.ExpandableSplitter()
        Me.ContentHost = New MainForm2()
        Me.ImageListIcons = New System.Windows.Forms.ImageList(Me._components)
        Me.ToolbarItemOne = New DevComponents.DotNetBar.ButtonItem()
        Me.ToolbarItemTwo = New DevComponents.DotNetBar.ButtonItem()
        Me.ToolbarItemThree = New DevComponents.DotNetBar.ButtonItem()
        Me.MainRibbonGroup = New DevComponents.DotNetBar.RibbonTabItemGroup()
        Me.ContentTabPanel.SuspendLayout()
        Me.MainPanelEx.SuspendLayout()
        Me.ContainerPanel.SuspendLayout()
        Me.StatusDockSite.SuspendLayout()
        CType(Me.SecondaryBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StandardBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MainBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MainBar2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ContentTabPanel
        '
        Me.ContentTabPanel.Controls.Add(Me.MainPanelEx)
        Me.ContentTabPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ContentTabPanel.Location = New System.Drawing.Point(0, 26)
        Me.ContentTabPanel.Name = StringTable.GetString(-2086210114)
        Me.ContentTabPanel.Padding = New System.Windows.Forms.Padding(1)
        Me.ContentTabPanel.Size = New System.Drawing.Size(473, 139)
        Me.ContentTabPanel.Style.BackColor1.Color = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(213, Byte), Integer))
        Me.ContentTabPanel.Style.BackColor2.Color = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(105, Byte), Integer))
        Me.ContentTabPanel.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.ContentTabPanel.Style.BorderColor.Color = System.Drawing.Color.FromArgb(CType(CType(59, Byte), Integer), CType(CType(97, Byte), Integer), CType(CType(156, Byte), Integer))
        Me.ContentTabPanel.Style.BorderSide = CType(((DevComponents.DotNetBar.eBorderSide.Left Or DevComponents.DotNetBar.eBorderSide.Right) _
                    Or DevComponents.DotNetBar.eBorderSide.Bottom), DevComponents.DotNetBar.eBorderSide)
        Me.ContentTabPanel.Style.GradientAngle = -90
        Me.ContentTabPanel.TabIndex = 2
        Me.ContentTabPanel.TabItem = Me.FirstTab
        '
        'MainPanelEx
        '
        Me.MainPanelEx.Controls.Add(Me.ItemListView)
        Me.MainPanelEx.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MainPanelEx.Location = New System.Drawing.Point(1, 1)
        Me.MainPanelEx.Name = StringTable.GetString(-2086210155)
        Me.MainPanelEx.Padding = New System.Windows.Forms.Padding(3)
        Me.MainPanelEx.Size = New System.Drawing.Size(471, 137)
        Me.MainPanelEx.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.MainPanelEx.Style.BackColor1.Color = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(213, Byte), Integer))
        Me.MainPanelEx.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.MainPanelEx.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.MainPanelEx.Style.GradientAngle = 90
        Me.MainPanelEx.TabIndex = 2
        '
        'ItemListView
        '
        Me.ItemListView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ItemListView.LargeImageList = Me.IconImageList
        Me.ItemListView.Location = New System.Drawing.Point(3, 3)
        Me.ItemListView.Name = StringTable.GetString(-2086210172)
        Me.ItemListView.Size = New System.Drawing.Size(465, 131)
        Me.ItemListView.SmallImageList = Me.IconImageList
        Me.ItemListView.StateImageList = Me.IconImageList
        Me.ItemListView.TabIndex = 0
        Me.ItemListView.UseCompatibleStateImageBehavior = False
        Me.ItemListView.View = System.Windows.Forms.View.List
        '
        'IconImageList
        '
        Me.IconImageList.ImageStream = CType(resources.GetObject(StringTable.GetString(-2086210166)), System.Windows.Forms.ImageListStreamer)
        Me.IconImageList.TransparentColor = System.Drawing.Color.Transparent
        Me.IconImageList.Images.SetKeyName(0, StringTable.GetString(-2086210451))
        '
        'FirstTab
        '
        Me.FirstTab.AttachedControl = Me.ContentTabPanel
        Me.FirstTab.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(213, Byte), Integer))
        Me.FirstTab.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(105, Byte), Integer))
        Me.FirstTab.Name = StringTable.GetString(-2086210471)
        Me.FirstTab.PredefinedColor = DevComponents.DotNetBar.eTabItemColor.Yellow
        Me.FirstTab.Text = StringTable.GetString(-2086210488)
        '
        'SecondTab
        '
        Me.SecondTab.Name = StringTable.GetString(-2086210499)
        Me.SecondTab.Text = StringTable.GetString(-2086210499)
        '
        'ThirdTab
        '
        Me.ThirdTab.Name = StringTable.GetString(-2086210516)
        Me.ThirdTab.Text = StringTable.GetString(-2086210516)
        '
        'ContainerPanel
        '
        Me.ContainerPanel.BackColor = System.Drawing.Color.Gray
        Me.ContainerPanel.Controls.Add(Me.SideHost)
        Me.ContainerPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ContainerPanel.Location = New System.Drawing.Point(252, 70)
        Me.ContainerPanel.Name = StringTable.GetString(-2086210541)
        Me.ContainerPanel.Padding = New System.Windows.Forms.Padding(7)
        Me.ContainerPanel.Size = New System.Drawing.Size(537, 432)
        Me.ContainerPanel.TabIndex = 16
        '
        'SideHost
        '
        Me.SideHost.BackColor = System.Drawing.Color.White
        Me.SideHost.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SideHost.Font = New System.Drawing.Font(StringTable.GetString(-2086210548), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SideHost.Location = New System.Drawing.Point(7, 7)
        Me.SideHost.Name = StringTable.GetString(-2086210320)
        Me.SideHost.Size = New System.Drawing.Size(523, 418)
        Me.SideHost.TabIndex = 15
        '
        'BarManager
        '
        Me.BarManager.AutoDispatchShortcuts.Add(DevComponents.DotNetBar.eShortcut.F1)
        Me.BarManager.AutoDispatchShortcuts.Add(DevComponents.DotNetBar.eShortcut.CtrlC)
        Me.BarManager.AutoDispatchShortcuts.Add(DevComponents.DotNetBar.eShortcut.CtrlA)
        Me.BarManager.AutoDispatchShortcuts.Add(DevComponents.DotNetBar.eShortcut.CtrlV)
        Me.BarManager.AutoDispatchShortcuts.Add(DevComponents.DotNetBar.eShortcut.CtrlX)
        Me.BarManager.AutoDispatchShortcuts.Add(DevComponents.DotNetBar.eShortcut.CtrlZ)
        Me.BarManager.AutoDispatchShortcuts.Add(DevComponents.DotNetBar.eShortcut.CtrlY)
        Me.BarManager.AutoDispatchShortcuts.Add(DevComponents.DotNetBar.eShortcut.Del)
        Me.BarManager.AutoDispatchShortcuts.Add(DevComponents.DotNetBar.eShortcut.Ins)
        Me.BarManager.BottomDockSite = Me.TopDockSite
        Me.BarManager.DefinitionName = ""
        Me.BarManager.EnableFullSizeDock = False
        Me.BarManager.LeftDockSite = Me.LeftDockSite
        Me.BarManager.LicenseKey = StringTable.GetString(-2086210330)
        Me.BarManager.ParentForm = Me
        Me.BarManager.RightDockSite = Me.RightDockSite
        Me.BarManager.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.BarManager.ToolbarBottomDockSite = Me.MainDockSite
        Me.BarManager.ToolbarLeftDockSite = Me.RightPanelDockSite
        Me.BarManager.ToolbarRightDockSite = Me.BottomPanelDockSite
        Me.BarManager.ToolbarTopDockSite = Me.StatusDockSite
        Me.BarManager.TopDockSite = Me.BottomDockSite
        '
        'TopDockSite
        '
        Me.TopDockSite.AccessibleRole = System.Windows.Forms.AccessibleRole.Window
        Me.TopDockSite.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.TopDockSite.DocumentDockContainer = New DevComponents.DotNetBar.DocumentDockContainer()
        Me.TopDockSite.Location = New System.Drawing.Point(0, 502)
        Me.TopDockSite.Name = StringTable.GetString(-2086210359)
        Me.TopDockSite.Size = New System.Drawing.Size(789, 0)
        Me.TopDockSite.TabIndex = 20
        Me.TopDockSite.TabStop = False
        '
        'LeftDockSite
        '
        Me.LeftDockSite.AccessibleRole = System.Windows.Forms.AccessibleRole.Window
        Me.LeftDockSite.Dock = System.Windows.Forms.DockStyle.Left
        Me.LeftDockSite.DocumentDockContainer = New DevComponents.DotNetBar.DocumentDockContainer()
        Me.LeftDockSite.Location = New System.Drawing.Point(0, 50)
        Me.LeftDockSite.Name = StringTable.GetString(-2086210399)
        Me.LeftDockSite.Size = New System.Drawing.Size(0, 452)
        Me.LeftDockSite.TabIndex = 17
        Me.LeftDockSite.TabStop = False
        '
        'RightDockSite
        '
        Me.RightDockSite.AccessibleRole = System.Windows.Forms.AccessibleRole.Window
        Me.RightDockSite.Dock = System.Windows.Forms.DockStyle.Right
        Me.RightDockSite.DocumentDockContainer = New DevComponents.DotNetBar.DocumentDockContainer()
        Me.RightDockSite.Location = New System.Drawing.Point(789, 50)
        Me.RightDockSite.Name = StringTable.GetString(-2086210401)
        Me.RightDockSite.Size = New System.Drawing.Size(0, 452)
        Me.RightDockSite.TabIndex = 18
        Me.RightDockSite.TabStop = False
        '
        'MainDockSite
        '
        Me.MainDockSite.AccessibleRole = System.Windows.Forms.AccessibleRole.Window
        Me.MainDockSite.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.MainDockSite.Location = New System.Drawing.Point(0, 521)
        Me.MainDockSite.Name = StringTable.GetString(-2086210698)
        Me.MainDockSite.Size = New System.Drawing.Size(789, 0)
        Me.MainDockSite.TabIndex = 25
        Me.MainDockSite.TabStop = False
        '
        'RightPanelDockSite
        '
        Me.RightPanelDockSite.AccessibleRole = System.Windows.Forms.AccessibleRole.Window
        Me.RightPanelDockSite.Dock = System.Windows.Forms.DockStyle.Left
        Me.RightPanelDockSite.Location = New System.Drawing.Point(0, 50)
        Me.RightPanelDockSite.Name = StringTable.GetString(-2086210714)
        Me.RightPanelDockSite.Size = New System.Drawing.Size(0, 471)
        Me.RightPanelDockSite.TabIndex = 22
        Me.RightPanelDockSite.TabStop = False
        '
        'BottomPanelDockSite
        '
        Me.BottomPanelDockSite.AccessibleRole = System.Windows.Forms.AccessibleRole.Window
        Me.BottomPanelDockSite.Dock = System.Windows.Forms.DockStyle.Right
        Me.BottomPanelDockSite.Location = New System.Drawing.Point(789, 50)
        Me.BottomPanelDockSite.Name = StringTable.GetString(-2086210730)
        Me.BottomPanelDockSite.Size = New System.Drawing.Size(0, 471)
        Me.BottomPanelDockSite.TabIndex = 23
        Me.BottomPanelDockSite.TabStop = False
        '
        'StatusDockSite
        '
        Me.StatusDockSite.AccessibleRole = System.Windows.Forms.AccessibleRole.Window
        Me.StatusDockSite.Controls.Add(Me.SecondaryBar)
        Me.StatusDockSite.Controls.Add(Me.StandardBar)
        Me.StatusDockSite.Controls.Add(Me.MainBar)
        Me.StatusDockSite.Dock = System.Windows.Forms.DockStyle.Top
        Me.StatusDockSite.Location = New System.Drawing.Point(0, 0)
        Me.StatusDockSite.Name = StringTable.GetString(-2086210746)
        Me.StatusDockSite.Size = New System.Drawing.Size(789, 50)
        Me.StatusDockSite.TabIndex = 24
        Me.StatusDockSite.TabStop = False
        '
        'SecondaryBar
        '
        Me.SecondaryBar.AccessibleDescription = StringTable.GetString(-2086210762)
        Me.SecondaryBar.AccessibleName = StringTable.GetString(-2086210795)
        Me.SecondaryBar.AccessibleRole = System.Windows.Forms.AccessibleRole.MenuBar
        Me.SecondaryBar.DockSide = DevComponents.DotNetBar.eDockSide.Top
        Me.SecondaryBar.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.MenuItem1, Me.MenuItem16, Me.MenuItem21, Me.MenuItem26, Me.MenuItem33, Me.MenuItem36, Me.PasteItem, Me.MenuItem51})
        Me.SecondaryBar.Location = New System.Drawing.Point(0, 0)
        Me.SecondaryBar.LockDockPosition = True
        Me.SecondaryBar.MenuBar = True
        Me.SecondaryBar.Name = StringTable.GetString(-2086210815)
        Me.SecondaryBar.Size = New System.Drawing.Size(789, 24)
        Me.SecondaryBar.Stretch = True
        Me.SecondaryBar.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.SecondaryBar.TabIndex = 0
        Me.SecondaryBar.TabStop = False
        Me.SecondaryBar.Text = StringTable.GetString(-2086210576)
        '
        'MenuItem1
        '
        Me.MenuItem1.GlobalName = StringTable.GetString(-2086210592)
        Me.MenuItem1.ImagePaddingHorizontal = 8
        Me.MenuItem1.Name = StringTable.GetString(-2086210592)
        Me.MenuItem1.PersonalizedMenus = DevComponents.DotNetBar.ePersonalizedMenus.Both
        Me.MenuItem1.PopupAnimation = DevComponents.DotNetBar.ePopupAnimation.SystemDefault
        Me.MenuItem1.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.MenuItem2, Me.MenuItem11, Me.MenuItem12, Me.MenuItem13, Me.MenuItem14, Me.MenuItem15})
        Me.MenuItem1.Text = StringTable.GetString(-2086210602)
        '
        'MenuItem2
        '
        Me.MenuItem2.Category = StringTable.GetString(-2086210598)
        Me.MenuItem2.GlobalName = StringTable.GetString(-2086210611)
        Me.MenuItem2.Image = CType(resources.GetObject(StringTable.GetString(-2086210638)), System.Drawing.Image)
        Me.MenuItem2.ImagePaddingHorizontal = 8
        Me.MenuItem2.Name = StringTable.GetString(-2086210611)
        Me.MenuItem2.PopupAnimation = DevComponents.DotNetBar.ePopupAnimation.SystemDefault
        Me.MenuItem2.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.CtrlN)
        Me.MenuItem2.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.MenuItem3, Me.MenuItem4})
        Me.MenuItem2.Text = StringTable.GetString(-2086210643)
        Me.MenuItem2.Tooltip = StringTable.GetString(-2086210672)
        '
        'MenuItem3
        '
        Me.MenuItem3.GlobalName = StringTable.GetString(-2086210678)
        Me.MenuItem3.ImagePaddingHorizontal = 8
        Me.MenuItem3.Name = StringTable.GetString(-2086210678)
        Me.MenuItem3.Text = StringTable.GetString(-2086210972)
        '
        'MenuItem4
        '
        Me.MenuItem4.BeginGroup = True
        Me.MenuItem4.GlobalName = StringTable.GetString(-2086210988)
        Me.MenuItem4.ImagePaddingHorizontal = 8
        Me.MenuItem4.Name = StringTable.GetString(-2086210988)
        Me.MenuItem4.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.MenuItem5, Me.MenuItem6, Me.MenuItem7, Me.MenuItem8, Me.MenuItem9, Me.NewItem, Me.OpenItem, Me.MenuItem10})
        Me.MenuItem4.Text = StringTable.GetString(-2086211003)
        '
        'MenuItem5
        '
        Me.MenuItem5.GlobalName = StringTable.GetString(-2086211020)
        Me.MenuItem5.ImagePaddingHorizontal = 8
        Me.MenuItem5.Name = StringTable.GetString(-2086211020)
        Me.MenuItem5.Text = StringTable.GetString(-2086211034)
        '
        'MenuItem6
        '
        Me.MenuItem6.BeginGroup = True
        Me.MenuItem6.GlobalName = StringTable.GetString(-2086211050)
        Me.MenuItem6.ImagePaddingHorizontal = 8
        Me.MenuItem6.MenuVisibility = DevComponents.DotNetBar.eMenuVisibility.VisibleIfRecentlyUsed
        Me.MenuItem6.Name = StringTable.GetString(-2086211050)
        Me.MenuItem6.Text = StringTable.GetString(-2086211068)
        '
        'MenuItem7
        '
        Me.MenuItem7.GlobalName = StringTable.GetString(-2086211062)
        Me.MenuItem7.ImagePaddingHorizontal = 8
        Me.MenuItem7.MenuVisibility = DevComponents.DotNetBar.eMenuVisibility.VisibleIfRecentlyUsed
        Me.MenuItem7.Name = StringTable.GetString(-2086211062)
        Me.MenuItem7.Text = StringTable.GetString(-2086210823)
        '
        'MenuItem8
        '
        Me.MenuItem8.BeginGroup = True
        Me.MenuItem8.GlobalName = StringTable.GetString(-2086210834)
        Me.MenuItem8.Image = CType(resources.GetObject(StringTable.GetString(-2086210851)), System.Drawing.Image)
        Me.MenuItem8.ImagePaddingHorizontal = 8
        Me.MenuItem8.MenuVisibility = DevComponents.DotNetBar.eMenuVisibility.VisibleIfRecentlyUsed
        Me.MenuItem8.Name = StringTable.GetString(-2086210834)
        Me.MenuItem8.Text = StringTable.GetString(-2086210870)
        '
        'MenuItem9
        '
        Me.MenuItem9.BeginGroup = True
        Me.MenuItem9.GlobalName = StringTable.GetString(-2086210907)
        Me.MenuItem9.ImagePaddingHorizontal = 8
        Me.MenuItem9.Name = StringTable.GetString(-2086210907)
        Me.MenuItem9.Text = StringTable.GetString(-2086210922)
        '
        'NewItem
        '
        Me.NewItem.Image = CType(resources.GetObject(StringTable.GetString(-2086210944)), System.Drawing.Image)
        Me.NewItem.ImagePaddingHorizontal = 8
        Me.NewItem.Name = StringTable.GetString(-2086211203)
        Me.NewItem.Text = StringTable.GetString(-2086211220)
        '
        'OpenItem
        '
        Me.OpenItem.Image = CType(resources.GetObject(StringTable.GetString(-2086211233)), System.Drawing.Image)
        Me.OpenItem.ImagePaddingHorizontal = 8
        Me.OpenItem.Name = StringTable.GetString(-2086211276)
        Me.OpenItem.Text = StringTable.GetString(-2086211269)
        '
        'MenuItem10
        '
        Me.MenuItem10.BeginGroup = True
        Me.MenuItem10.Image = CType(resources.GetObject(StringTable.GetString(-2086211281)), System.Drawing.Image)
        Me.MenuItem10.ImagePaddingHorizontal = 8
        Me.MenuItem10.Name = StringTable.GetString(-2086211301)
        Me.MenuItem10.Text = StringTable.GetString(-2086211319)
        '
        'MenuItem11
        '
        Me.MenuItem11.BeginGroup = True
        Me.MenuItem11.Enabled = False
        Me.MenuItem11.GlobalName = StringTable.GetString(-2086211097)
        Me.MenuItem11.ImagePaddingHorizontal = 8
        Me.MenuItem11.MenuVisibility = DevComponents.DotNetBar.eMenuVisibility.VisibleIfRecentlyUsed
        Me.MenuItem11.Name = StringTable.GetString(-2086211097)
        Me.MenuItem11.Text = StringTable.GetString(-2086211116)
        '
        'MenuItem12
        '
        Me.MenuItem12.Category = StringTable.GetString(-2086210598)
        Me.MenuItem12.GlobalName = StringTable.GetString(-2086211123)
        Me.MenuItem12.ImagePaddingHorizontal = 8
        Me.MenuItem12.MenuVisibility = DevComponents.DotNetBar.eMenuVisibility.VisibleIfRecentlyUsed
        Me.MenuItem12.Name = StringTable.GetString(-2086211123)
        Me.MenuItem12.PopupAnimation = DevComponents.DotNetBar.ePopupAnimation.SystemDefault
        Me.MenuItem12.Text = StringTable.GetString(-2086211140)
        '
        'MenuItem13
        '
        Me.MenuItem13.BeginGroup = True
        Me.MenuItem13.GlobalName = StringTable.GetString(-2086211154)
        Me.MenuItem13.Image = CType(resources.GetObject(StringTable.GetString(-2086211176)), System.Drawing.Image)
        Me.MenuItem13.ImagePaddingHorizontal = 8
        Me.MenuItem13.MenuVisibility = DevComponents.DotNetBar.eMenuVisibility.VisibleIfRecentlyUsed
        Me.MenuItem13.Name = StringTable.GetString(-2086211154)
        Me.MenuItem13.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.RedoItem, Me.CopyItem, Me.SerializeToggleItem})
        Me.MenuItem13.Text = StringTable.GetString(-2086211472)
        '
        'RedoItem
        '
        Me.RedoItem.ImagePaddingHorizontal = 8
        Me.RedoItem.Name = StringTable.GetString(-2086211481)
        Me.RedoItem.Text = StringTable.GetString(-2086211498)
        '
        'CopyItem
        '
        Me.CopyItem.BeginGroup = True
        Me.CopyItem.ImagePaddingHorizontal = 8
        Me.CopyItem.Name = StringTable.GetString(-2086211519)
        Me.CopyItem.Text = StringTable.GetString(-2086211536)
        '
        'SerializeToggleItem
        '
        Me.SerializeToggleItem.BeginGroup = True
        Me.SerializeToggleItem.Checked = True
        Me.SerializeToggleItem.ImagePaddingHorizontal = 8
        Me.SerializeToggleItem.Name = StringTable.GetString(-2086211550)
        Me.SerializeToggleItem.Text = StringTable.GetString(-2086211556)
        '
        'MenuItem14
        '
        Me.MenuItem14.BeginGroup = True
        Me.MenuItem14.Category = StringTable.GetString(-2086210598)
        Me.MenuItem14.Enabled = False
        Me.MenuItem14.GlobalName = StringTable.GetString(-2086211340)
        Me.MenuItem14.Image = CType(resources.GetObject(StringTable.GetString(-2086211334)), System.Drawing.Image)
        Me.MenuItem14.ImagePaddingHorizontal = 8
        Me.MenuItem14.MenuVisibility = DevComponents.DotNetBar.eMenuVisibility.VisibleIfRecentlyUsed
        Me.MenuItem14.Name = StringTable.GetString(-2086211340)
        Me.MenuItem14.PopupAnimation = DevComponents.DotNetBar.ePopupAnimation.SystemDefault
        Me.MenuItem14.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.CtrlP)
        Me.MenuItem14.Text = StringTable.GetString(-2086211370)
        '
        'MenuItem15
        '
        Me.MenuItem15.BeginGroup = True
        Me.MenuItem15.Category = StringTable.GetString(-2086210598)
        Me.MenuItem15.GlobalName = StringTable.GetString(-2086211365)
        Me.MenuItem15.ImagePaddingHorizontal = 8
        Me.MenuItem15.Name = StringTable.GetString(-2086211365)
        Me.MenuItem15.PopupAnimation = DevComponents.DotNetBar.ePopupAnimation.SystemDefault
        Me.MenuItem15.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.CtrlX)
        Me.MenuItem15.Text = StringTable.GetString(-2086211384)
        '
        'MenuItem16
        '
        Me.MenuItem16.GlobalName = StringTable.GetString(-2086211396)
        Me.MenuItem16.ImagePaddingHorizontal = 8
        Me.MenuItem16.Name = StringTable.GetString(-2086211396)
        Me.MenuItem16.PersonalizedMenus = DevComponents.DotNetBar.ePersonalizedMenus.Both
        Me.MenuItem16.PopupAnimation = DevComponents.DotNetBar.ePopupAnimation.SystemDefault
        Me.MenuItem16.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.MenuItem17, Me.MenuItem18, Me.MenuItem19, Me.MenuItem20})
        Me.MenuItem16.Text = StringTable.GetString(-2086211422)
        '
        'MenuItem17
        '
        Me.MenuItem17.Category = StringTable.GetString(-2086211434)
        Me.MenuItem17.Enabled = False
        Me.MenuItem17.GlobalName = StringTable.GetString(-2086211431)
        Me.MenuItem17.Image = CType(resources.GetObject(StringTable.GetString(-2086211448)), System.Drawing.Image)
        Me.MenuItem17.ImagePaddingHorizontal = 8
        Me.MenuItem17.Name = StringTable.GetString(-2086211431)
        Me.MenuItem17.PopupAnimation = DevComponents.DotNetBar.ePopupAnimation.SystemDefault
        Me.MenuItem17.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.CtrlD)
        Me.MenuItem17.Text = StringTable.GetString(-2086207643)
        '
        'MenuItem18
        '
        Me.MenuItem18.BeginGroup = True
        Me.MenuItem18.Category = StringTable.GetString(-2086211434)
        Me.MenuItem18.Enabled = False
        Me.MenuItem18.GlobalName = StringTable.GetString(-2086207637)
        Me.MenuItem18.ImagePaddingHorizontal = 8
        Me.MenuItem18.Name = StringTable.GetString(-2086207637)
        Me.MenuItem18.PopupAnimation = DevComponents.DotNetBar.ePopupAnimation.SystemDefault
        Me.MenuItem18.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.CtrlA)
        Me.MenuItem18.Text = StringTable.GetString(-2086207675)
        '
        'MenuItem19
        '
        Me.MenuItem19.BeginGroup = True
        Me.MenuItem19.Category = StringTable.GetString(-2086211434)
        Me.MenuItem19.Enabled = False
        Me.MenuItem19.GlobalName = StringTable.GetString(-2086207689)
        Me.MenuItem19.ImagePaddingHorizontal = 8
        Me.MenuItem19.MenuVisibility = DevComponents.DotNetBar.eMenuVisibility.VisibleIfRecentlyUsed
        Me.MenuItem19.Name = StringTable.GetString(-2086207689)
        Me.MenuItem19.PopupAnimation = DevComponents.DotNetBar.ePopupAnimation.SystemDefault
        Me.MenuItem19.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.F3)
        Me.MenuItem19.Text = StringTable.GetString(-2086207706)
        '
        'MenuItem20
        '
        Me.MenuItem20.Category = StringTable.GetString(-2086211434)
        Me.MenuItem20.Enabled = False
        Me.MenuItem20.GlobalName = StringTable.GetString(-2086207728)
        Me.MenuItem20.ImageIndex = 15
        Me.MenuItem20.ImagePaddingHorizontal = 8
        Me.MenuItem20.MenuVisibility = DevComponents.DotNetBar.eMenuVisibility.VisibleIfRecentlyUsed
        Me.MenuItem20.Name = StringTable.GetString(-2086207728)
        Me.MenuItem20.PopupAnimation = DevComponents.DotNetBar.ePopupAnimation.SystemDefault
        Me.MenuItem20.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.CtrlH)
        Me.MenuItem20.Text = StringTable.GetString(-2086207743)
        '
        'MenuItem21
        '
        Me.MenuItem21.GlobalName = StringTable.GetString(-2086207490)
        Me.MenuItem21.ImagePaddingHorizontal = 8
        Me.MenuItem21.Name = StringTable.GetString(-2086207490)
        Me.MenuItem21.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.MenuItem22, Me.MenuItem23, Me.UndoItem, Me.ReplaceItem, Me.MenuItem24, Me.MenuItem25})
        Me.MenuItem21.Text = StringTable.GetString(-2086207508)
        '
        'MenuItem22
        '
        Me.MenuItem22.GlobalName = StringTable.GetString(-2086207529)
        Me.MenuItem22.ImagePaddingHorizontal = 8
        Me.MenuItem22.Name = StringTable.GetString(-2086207529)
        Me.MenuItem22.Text = StringTable.GetString(-2086207546)
        '
        'MenuItem23
        '
        Me.MenuItem23.BeginGroup = True
        Me.MenuItem23.ImagePaddingHorizontal = 8
        Me.MenuItem23.Name = StringTable.GetString(-2086207564)
        Me.MenuItem23.Text = StringTable.GetString(-2086207580)
        '
        'UndoItem
        '
        Me.UndoItem.Image = CType(resources.GetObject(StringTable.GetString(-2086207574)), System.Drawing.Image)
        Me.UndoItem.ImagePaddingHorizontal = 8
        Me.UndoItem.Name = StringTable.GetString(-2086207610)
        Me.UndoItem.Text = StringTable.GetString(-2086207884)
        '
        'ReplaceItem
        '
        Me.ReplaceItem.ImagePaddingHorizontal = 8
        Me.ReplaceItem.Name = StringTable.GetString(-2086207880)
        Me.ReplaceItem.Text = StringTable.GetString(-2086207889)
        '
        'MenuItem24
        '
        Me.MenuItem24.BeginGroup = True
        Me.MenuItem24.Category = StringTable.GetString(-2086207908)
        Me.MenuItem24.Enabled = False
        Me.MenuItem24.GlobalName = StringTable.GetString(-2086207934)
        Me.MenuItem24.Image = CType(resources.GetObject(StringTable.GetString(-2086207951)), System.Drawing.Image)
        Me.MenuItem24.ImagePaddingHorizontal = 8
        Me.MenuItem24.Name = StringTable.GetString(-2086207934)
        Me.MenuItem24.PopupAnimation = DevComponents.DotNetBar.ePopupAnimation.SystemDefault
        Me.MenuItem24.Text = StringTable.GetString(-2086207954)
        '
        'MenuItem25
        '
        Me.MenuItem25.BeginGroup = True
        Me.MenuItem25.Enabled = False
        Me.MenuItem25.GlobalName = StringTable.GetString(-2086207993)
        Me.MenuItem25.Image = CType(resources.GetObject(StringTable.GetString(-2086207753)), System.Drawing.Image)
        Me.MenuItem25.ImagePaddingHorizontal = 8
        Me.MenuItem25.Name = StringTable.GetString(-2086207993)
        Me.MenuItem25.Text = StringTable.GetString(-2086207763)
        '
        'MenuItem26
        '
        Me.MenuItem26.GlobalName = StringTable.GetString(-2086207789)
        Me.MenuItem26.ImagePaddingHorizontal = 8
        Me.MenuItem26.Name = StringTable.GetString(-2086207789)
        Me.MenuItem26.PersonalizedMenus = DevComponents.DotNetBar.ePersonalizedMenus.Both
        Me.MenuItem26.PopupAnimation = DevComponents.DotNetBar.ePopupAnimation.SystemDefault
        Me.MenuItem26.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.MenuItem27, Me.MenuItem28, Me.MenuItem29, Me.MenuItem30, Me.MenuItem31, Me.MenuItem32})
        Me.MenuItem26.Text = StringTable.GetString(-2086207796)
        '
        'MenuItem27
        '
        Me.MenuItem27.BeginGroup = True
        Me.MenuItem27.GlobalName = StringTable.GetString(-2086207821)
        Me.MenuItem27.ImagePaddingHorizontal = 8
        Me.MenuItem27.MenuVisibility = DevComponents.DotNetBar.eMenuVisibility.VisibleIfRecentlyUsed
        Me.MenuItem27.Name = StringTable.GetString(-2086207821)
        Me.MenuItem27.Text = StringTable.GetString(-2086207837)
        '
        'MenuItem28
        '
        Me.MenuItem28.BeginGroup = True
        Me.MenuItem28.Category = StringTable.GetString(-2086207848)
        Me.MenuItem28.GlobalName = StringTable.GetString(-2086207859)
        Me.MenuItem28.Image = CType(resources.GetObject(StringTable.GetString(-2086208131)), System.Drawing.Image)
        Me.MenuItem28.ImagePaddingHorizontal = 8
        Me.MenuItem28.Name = StringTable.GetString(-2086207859)
        Me.MenuItem28.PopupAnimation = DevComponents.DotNetBar.ePopupAnimation.SystemDefault
        Me.MenuItem28.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.CtrlB)
        Me.MenuItem28.Text = StringTable.GetString(-2086208149)
        '
        'MenuItem29
        '
        Me.MenuItem29.Category = StringTable.GetString(-2086207848)
        Me.MenuItem29.GlobalName = StringTable.GetString(-2086208166)
        Me.MenuItem29.ImageIndex = 8
        Me.MenuItem29.ImagePaddingHorizontal = 8
        Me.MenuItem29.Name = StringTable.GetString(-2086208166)
        Me.MenuItem29.PopupAnimation = DevComponents.DotNetBar.ePopupAnimation.SystemDefault
        Me.MenuItem29.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.CtrlI)
        Me.MenuItem29.Text = StringTable.GetString(-2086208203)
        '
        'MenuItem30
        '
        Me.MenuItem30.Category = StringTable.GetString(-2086207848)
        Me.MenuItem30.GlobalName = StringTable.GetString(-2086208217)
        Me.MenuItem30.ImagePaddingHorizontal = 8
        Me.MenuItem30.MenuVisibility = DevComponents.DotNetBar.eMenuVisibility.VisibleIfRecentlyUsed
        Me.MenuItem30.Name = StringTable.GetString(-2086208217)
        Me.MenuItem30.PopupAnimation = DevComponents.DotNetBar.ePopupAnimation.SystemDefault
        Me.MenuItem30.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.CtrlU)
        Me.MenuItem30.Text = StringTable.GetString(-2086208239)
        '
        'MenuItem31
        '
        Me.MenuItem31.BeginGroup = True
        Me.MenuItem31.Category = StringTable.GetString(-2086207848)
        Me.MenuItem31.GlobalName = StringTable.GetString(-2086208255)
        Me.MenuItem31.Image = CType(resources.GetObject(StringTable.GetString(-2086208014)), System.Drawing.Image)
        Me.MenuItem31.ImagePaddingHorizontal = 8
        Me.MenuItem31.Name = StringTable.GetString(-2086208255)
        Me.MenuItem31.PopupAnimation = DevComponents.DotNetBar.ePopupAnimation.SystemDefault
        Me.MenuItem31.Text = StringTable.GetString(-2086208023)
        '
        'MenuItem32
        '
        Me.MenuItem32.BeginGroup = True
        Me.MenuItem32.Category = StringTable.GetString(-2086207848)
        Me.MenuItem32.GlobalName = StringTable.GetString(-2086208039)
        Me.MenuItem32.ImagePaddingHorizontal = 8
        Me.MenuItem32.MenuVisibility = DevComponents.DotNetBar.eMenuVisibility.VisibleIfRecentlyUsed
        Me.MenuItem32.Name = StringTable.GetString(-2086208039)
        Me.MenuItem32.PopupAnimation = DevComponents.DotNetBar.ePopupAnimation.SystemDefault
        Me.MenuItem32.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.CtrlL)
        Me.MenuItem32.Text = StringTable.GetString(-2086208054)
        '
        'MenuItem33
        '
        Me.MenuItem33.GlobalName = StringTable.GetString(-2086208070)
        Me.MenuItem33.ImagePaddingHorizontal = 8
        Me.MenuItem33.Name = StringTable.GetString(-2086208070)
        Me.MenuItem33.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.MenuItem34, Me.MenuItem35})
        Me.MenuItem33.Text = StringTable.GetString(-2086207884)
        '
        'MenuItem34
        '
        Me.MenuItem34.GlobalName = StringTable.GetString(-2086208088)
        Me.MenuItem34.Image = CType(resources.GetObject(StringTable.GetString(-2086208121)), System.Drawing.Image)
        Me.MenuItem34.ImagePaddingHorizontal = 8
        Me.MenuItem34.Name = StringTable.GetString(-2086208088)
        Me.MenuItem34.Text = StringTable.GetString(-2086208412)
        '
        'MenuItem35
        '
        Me.MenuItem35.BeginGroup = True
        Me.MenuItem35.ImagePaddingHorizontal = 8
        Me.MenuItem35.Name = StringTable.GetString(-2086208427)
        Me.MenuItem35.Text = StringTable.GetString(-2086208441)
        '
        'MenuItem36
        '
        Me.MenuItem36.GlobalName = StringTable.GetString(-2086208457)
        Me.MenuItem36.ImagePaddingHorizontal = 8
        Me.MenuItem36.Name = StringTable.GetString(-2086208457)
        Me.MenuItem36.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.MenuItem37, Me.MenuItem38, Me.MenuItem39, Me.MenuItem40, Me.MenuItem41, Me.MenuItem42, Me.MenuItem43, Me.MenuItem44, Me.MenuItem45, Me.MenuItem46, Me.MenuItem47, Me.MenuItem48, Me.MenuItem49, Me.MenuItem50})
        Me.MenuItem36.Text = StringTable.GetString(-2086208480)
        '
        'MenuItem37
        '
        Me.MenuItem37.GlobalName = StringTable.GetString(-2086208489)
        Me.MenuItem37.Image = CType(resources.GetObject(StringTable.GetString(-2086208511)), System.Drawing.Image)
        Me.MenuItem37.ImagePaddingHorizontal = 8
        Me.MenuItem37.Name = StringTable.GetString(-2086208489)
        Me.MenuItem37.Text = StringTable.GetString(-2086208441)
        '
        'MenuItem38
        '
        Me.MenuItem38.GlobalName = StringTable.GetString(-2086208263)
        Me.MenuItem38.ImagePaddingHorizontal = 8
        Me.MenuItem38.Name = StringTable.GetString(-2086208263)
        Me.MenuItem38.Text = StringTable.GetString(-2086208280)
        '
        'MenuItem39
        '
        Me.MenuItem39.BeginGroup = True
        Me.MenuItem39.GlobalName = StringTable.GetString(-2086208316)
        Me.MenuItem39.Image = CType(resources.GetObject(StringTable.GetString(-2086208331)), System.Drawing.Image)
        Me.MenuItem39.ImagePaddingHorizontal = 8
        Me.MenuItem39.Name = StringTable.GetString(-2086208316)
        Me.MenuItem39.Text = StringTable.GetString(-2086208340)
        '
        'MenuItem40
        '
        Me.MenuItem40.GlobalName = StringTable.GetString(-2086208365)
        Me.MenuItem40.ImagePaddingHorizontal = 8
        Me.MenuItem40.Name = StringTable.GetString(-2086208365)
        Me.MenuItem40.Text = StringTable.GetString(-2086210009)
        '
        'MenuItem41
        '
        Me.MenuItem41.BeginGroup = True
        Me.MenuItem41.GlobalName = StringTable.GetString(-2086208375)
        Me.MenuItem41.ImagePaddingHorizontal = 8
        Me.MenuItem41.Name = StringTable.GetString(-2086208375)
        Me.MenuItem41.Text = StringTable.GetString(-2086208667)
        '
        'MenuItem42
        '
        Me.MenuItem42.GlobalName = StringTable.GetString(-2086208682)
        Me.MenuItem42.Image = CType(resources.GetObject(StringTable.GetString(-2086208704)), System.Drawing.Image)
        Me.MenuItem42.ImagePaddingHorizontal = 8
        Me.MenuItem42.Name = StringTable.GetString(-2086208682)
        Me.MenuItem42.Text = StringTable.GetString(-2086208712)
        '
        'MenuItem43
        '
        Me.MenuItem43.GlobalName = StringTable.GetString(-2086208728)
        Me.MenuItem43.ImagePaddingHorizontal = 8
        Me.MenuItem43.Name = StringTable.GetString(-2086208728)
        Me.MenuItem43.Text = StringTable.GetString(-2086208738)
        '
        'MenuItem44
        '
        Me.MenuItem44.GlobalName = StringTable.GetString(-2086208767)
        Me.MenuItem44.ImagePaddingHorizontal = 8
        Me.MenuItem44.Name = StringTable.GetString(-2086208767)
        Me.MenuItem44.Text = StringTable.GetString(-2086208239)
        '
        'MenuItem45
        '
        Me.MenuItem45.GlobalName = StringTable.GetString(-2086208525)
        Me.MenuItem45.ImagePaddingHorizontal = 8
        Me.MenuItem45.Name = StringTable.GetString(-2086208525)
        Me.MenuItem45.Text = StringTable.GetString(-2086208532)
        '
        'MenuItem46
        '
        Me.MenuItem46.BeginGroup = True
        Me.MenuItem46.GlobalName = StringTable.GetString(-2086208546)
        Me.MenuItem46.Image = CType(resources.GetObject(StringTable.GetString(-2086208562)), System.Drawing.Image)
        Me.MenuItem46.ImagePaddingHorizontal = 8
        Me.MenuItem46.Name = StringTable.GetString(-2086208546)
        Me.MenuItem46.Text = StringTable.GetString(-2086208604)
        '
        'MenuItem47
        '
        Me.MenuItem47.BeginGroup = True
        Me.MenuItem47.GlobalName = StringTable.GetString(-2086208598)
        Me.MenuItem47.ImagePaddingHorizontal = 8
        Me.MenuItem47.Name = StringTable.GetString(-2086208598)
        Me.MenuItem47.Text = StringTable.GetString(-2086209888)
        '
        'MenuItem48
        '
        Me.MenuItem48.GlobalName = StringTable.GetString(-2086208615)
        Me.MenuItem48.ImagePaddingHorizontal = 8
        Me.MenuItem48.Name = StringTable.GetString(-2086208615)
        Me.MenuItem48.Text = StringTable.GetString(-2086211319)
        '
        'MenuItem49
        '
        Me.MenuItem49.GlobalName = StringTable.GetString(-2086208625)
        Me.MenuItem49.ImagePaddingHorizontal = 8
        Me.MenuItem49.Name = StringTable.GetString(-2086208625)
        Me.MenuItem49.Text = StringTable.GetString(-2086208899)
        '
        'MenuItem50
        '
        Me.MenuItem50.BeginGroup = True
        Me.MenuItem50.GlobalName = StringTable.GetString(-2086208920)
        Me.MenuItem50.ImagePaddingHorizontal = 8
        Me.MenuItem50.Name = StringTable.GetString(-2086208920)
        Me.MenuItem50.Text = StringTable.GetString(-2086208412)
        '
        'PasteItem
        '
        Me.PasteItem.ImagePaddingHorizontal = 8
        Me.PasteItem.Name = StringTable.GetString(-2086208933)
        Me.PasteItem.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.CutItem})
        Me.PasteItem.Text = StringTable.GetString(-2086208950)
        '
        'CutItem
        '
        Me.CutItem.ImagePaddingHorizontal = 8
        Me.CutItem.Name = StringTable.GetString(-2086208962)
        Me.CutItem.Text = StringTable.GetString(-2086208983)
        '
        'MenuItem51
        '
        Me.MenuItem51.GlobalName = StringTable.GetString(-2086208993)
        Me.MenuItem51.ImagePaddingHorizontal = 8
        Me.MenuItem51.Name = StringTable.GetString(-2086208993)
        Me.MenuItem51.PopupAnimation = DevComponents.DotNetBar.ePopupAnimation.SystemDefault
        Me.MenuItem51.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.SelectAllItem, Me.ZoomItem, Me.MenuItem52})
        Me.MenuItem51.Text = StringTable.GetString(-2086209011)
        '
        'SelectAllItem
        '
        Me.SelectAllItem.Image = CType(Resources2.GetBitmap20(), System.Drawing.Image)
        Me.SelectAllItem.ImagePaddingHorizontal = 8
        Me.SelectAllItem.Name = StringTable.GetString(-2086208783)
        Me.SelectAllItem.Text = StringTable.GetString(-2086208798)
        '
        'ZoomItem
        '
        Me.ZoomItem.ImagePaddingHorizontal = 8
        Me.ZoomItem.Name = StringTable.GetString(-2086208814)
        Me.ZoomItem.Text = StringTable.GetString(-2086208832)
        '
        'MenuItem52
        '
        Me.MenuItem52.BeginGroup = True
        Me.MenuItem52.GlobalName = StringTable.GetString(-2086208843)
        Me.MenuItem52.ImagePaddingHorizontal = 8
        Me.MenuItem52.Name = StringTable.GetString(-2086208843)
        Me.MenuItem52.PopupAnimation = DevComponents.DotNetBar.ePopupAnimation.SystemDefault
        Me.MenuItem52.Text = StringTable.GetString(-2086208837)
        '
        'StandardBar
        '
        Me.StandardBar.AccessibleDescription = StringTable.GetString(-2086208853)
        Me.StandardBar.AccessibleName = StringTable.GetString(-2086210795)
        Me.StandardBar.AccessibleRole = System.Windows.Forms.AccessibleRole.ToolBar
        Me.StandardBar.DockLine = 1
        Me.StandardBar.DockSide = DevComponents.DotNetBar.eDockSide.Top
        Me.StandardBar.GrabHandleStyle = DevComponents.DotNetBar.eGrabHandleStyle.Office2003
        Me.StandardBar.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.FileMenuItem, Me.PrintItem, Me.MenuItem54, Me.RefreshItem, Me.ProgressBar})
        Me.StandardBar.Location = New System.Drawing.Point(0, 25)
        Me.StandardBar.Name = StringTable.GetString(-2086208886)
        Me.StandardBar.Size = New System.Drawing.Size(158, 25)
        Me.StandardBar.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.StandardBar.TabIndex = 1
        Me.StandardBar.TabStop = False
        Me.StandardBar.Text = StringTable.GetString(-2086209159)
        '
        'FileMenuItem
        '
        Me.FileMenuItem.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.FileMenuItem.GlobalName = StringTable.GetString(-2086209176)
        Me.FileMenuItem.Image = CType(resources.GetObject(StringTable.GetString(-2086209197)), System.Drawing.Image)
        Me.FileMenuItem.ImagePaddingHorizontal = 8
        Me.FileMenuItem.Name = StringTable.GetString(-2086209176)
        Me.FileMenuItem.PopupAnimation = DevComponents.DotNetBar.ePopupAnimation.SystemDefault
        Me.FileMenuItem.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.CtrlN)
        Me.FileMenuItem.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.MenuItem53, Me.ReportsItem, Me.PreferencesItem, Me.ColorSchemeItem})
        Me.FileMenuItem.Text = StringTable.GetString(-2086210643)
        Me.FileMenuItem.Tooltip = StringTable.GetString(-2086210672)
        '
        'MenuItem53
        '
        Me.MenuItem53.GlobalName = StringTable.GetString(-2086209204)
        Me.MenuItem53.Image = CType(resources.GetObject(StringTable.GetString(-2086209218)), System.Drawing.Image)
        Me.MenuItem53.ImagePaddingHorizontal = 8
        Me.MenuItem53.Name = StringTable.GetString(-2086209204)
        Me.MenuItem53.Text = StringTable.GetString(-2086209258)
        '
        'ReportsItem
        '
        Me.ReportsItem.GlobalName = StringTable.GetString(-2086209280)
        Me.ReportsItem.Image = CType(resources.GetObject(StringTable.GetString(-2086209037)), System.Drawing.Image)
        Me.ReportsItem.ImagePaddingHorizontal = 8
        Me.ReportsItem.Name = StringTable.GetString(-2086209280)
        Me.ReportsItem.Text = StringTable.GetString(-2086209068)
        '
        'PreferencesItem
        '
        Me.PreferencesItem.GlobalName = StringTable.GetString(-2086209081)
        Me.PreferencesItem.ImagePaddingHorizontal = 8
        Me.PreferencesItem.Name = StringTable.GetString(-2086209081)
        Me.PreferencesItem.Text = StringTable.GetString(-2086209098)
        '
        'ColorSchemeItem
        '
        Me.ColorSchemeItem.BeginGroup = True
        Me.ColorSchemeItem.GlobalName = StringTable.GetString(-2086209114)
        Me.ColorSchemeItem.Image = CType(resources.GetObject(StringTable.GetString(-2086209132)), System.Drawing.Image)
        Me.ColorSchemeItem.ImagePaddingHorizontal = 8
        Me.ColorSchemeItem.Name = StringTable.GetString(-2086209114)
        Me.ColorSchemeItem.Text = StringTable.GetString(-2086209152)
        '
        'PrintItem
        '
        Me.PrintItem.BeginGroup = True
        Me.PrintItem.Enabled = False
        Me.PrintItem.GlobalName = StringTable.GetString(-2086209423)
        Me.PrintItem.Image = CType(resources.GetObject(StringTable.GetString(-2086209440)), System.Drawing.Image)
        Me.PrintItem.ImagePaddingHorizontal = 8
        Me.PrintItem.Name = StringTable.GetString(-2086209423)
        Me.PrintItem.PopupAnimation = DevComponents.DotNetBar.ePopupAnimation.SystemDefault
        Me.PrintItem.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.CtrlP)
        Me.PrintItem.Text = StringTable.GetString(-2086211370)
        Me.PrintItem.Tooltip = StringTable.GetString(-2086209443)
        '
        'MenuItem54
        '
        Me.MenuItem54.Enabled = False
        Me.MenuItem54.GlobalName = StringTable.GetString(-2086209487)
        Me.MenuItem54.Image = CType(resources.GetObject(StringTable.GetString(-2086209503)), System.Drawing.Image)
        Me.MenuItem54.ImagePaddingHorizontal = 8
        Me.MenuItem54.Name = StringTable.GetString(-2086209487)
        Me.MenuItem54.Text = StringTable.GetString(-2086209505)
        '
        'RefreshItem
        '
        Me.RefreshItem.Enabled = False
        Me.RefreshItem.GlobalName = StringTable.GetString(-2086209524)
        Me.RefreshItem.Image = CType(resources.GetObject(StringTable.GetString(-2086209283)), System.Drawing.Image)
        Me.RefreshItem.ImagePaddingHorizontal = 8
        Me.RefreshItem.Name = StringTable.GetString(-2086209524)
        Me.RefreshItem.Text = StringTable.GetString(-2086207763)
        '
        'ProgressBar
        '
        Me.ProgressBar.AutoCollapseOnClick = True
        Me.ProgressBar.CanCustomize = True
        Me.ProgressBar.GlobalName = StringTable.GetString(-2086209324)
        Me.ProgressBar.Name = StringTable.GetString(-2086209324)
        Me.ProgressBar.PopupAnimation = DevComponents.DotNetBar.ePopupAnimation.SystemDefault
        Me.ProgressBar.Text = StringTable.GetString(-2086209317)
        Me.ProgressBar.Tooltip = StringTable.GetString(-2086209352)
        '
        'MainBar
        '
        Me.MainBar.AccessibleDescription = StringTable.GetString(-2086209366)
        Me.MainBar.AccessibleName = StringTable.GetString(-2086210795)
        Me.MainBar.AccessibleRole = System.Windows.Forms.AccessibleRole.ToolBar
        Me.MainBar.DockLine = 1
        Me.MainBar.DockOffset = 170
        Me.MainBar.DockSide = DevComponents.DotNetBar.eDockSide.Top
        Me.MainBar.GrabHandleStyle = DevComponents.DotNetBar.eGrabHandleStyle.Office2003
        Me.MainBar.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.MenuItem55, Me.MenuItem56, Me.SaveAsItem, Me.CloseItem, Me.StatusItem})
        Me.MainBar.Location = New System.Drawing.Point(170, 25)
        Me.MainBar.Name = StringTable.GetString(-2086209395)
        Me.MainBar.Size = New System.Drawing.Size(251, 25)
        Me.MainBar.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.MainBar.TabIndex = 2
        Me.MainBar.TabStop = False
        Me.MainBar.Text = StringTable.GetString(-2086211434)
        '
        'MenuItem55
        '
        Me.MenuItem55.Icon = CType(resources.GetObject(StringTable.GetString(-2086213776)), System.Drawing.Icon)
        Me.MenuItem55.ImagePaddingHorizontal = 8
        Me.MenuItem55.Name = StringTable.GetString(-2086213789)
        Me.MenuItem55.Text = StringTable.GetString(-2086213807)
        Me.MenuItem55.Tooltip = StringTable.GetString(-2086213820)
        '
        'MenuItem56
        '
        Me.MenuItem56.BeginGroup = True
        Me.MenuItem56.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.MenuItem56.DisabledImage = CType(resources.GetObject(StringTable.GetString(-2086213839)), System.Drawing.Image)
        Me.MenuItem56.GlobalName = StringTable.GetString(-2086213867)
        Me.MenuItem56.Image = CType(resources.GetObject(StringTable.GetString(-2086213861)), System.Drawing.Image)
        Me.MenuItem56.ImagePaddingHorizontal = 8
        Me.MenuItem56.Name = StringTable.GetString(-2086213867)
        Me.MenuItem56.PopupAnimation = DevComponents.DotNetBar.ePopupAnimation.SystemDefault
        Me.MenuItem56.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.CtrlF)
        Me.MenuItem56.Text = StringTable.GetString(-2086213641)
        Me.MenuItem56.Tooltip = StringTable.GetString(-2086213637)
        Me.MenuItem56.Visible = False
        '
        'SaveAsItem
        '
        Me.SaveAsItem.BeginGroup = True
        Me.SaveAsItem.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.SaveAsItem.Image = CType(resources.GetObject(StringTable.GetString(-2086213678)), System.Drawing.Image)
        Me.SaveAsItem.ImagePaddingHorizontal = 8
        Me.SaveAsItem.Name = StringTable.GetString(-2086213685)
        Me.SaveAsItem.Text = StringTable.GetString(-2086208441)
        '
        'CloseItem
        '
        Me.CloseItem.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.CloseItem.Image = CType(resources.GetObject(StringTable.GetString(-2086213722)), System.Drawing.Image)
        Me.CloseItem.ImagePaddingHorizontal = 8
        Me.CloseItem.Name = StringTable.GetString(-2086213736)
        Me.CloseItem.Text = StringTable.GetString(-2086208412)
        '
        'StatusItem
        '
        Me.StatusItem.AutoCollapseOnClick = True
        Me.StatusItem.CanCustomize = True
        Me.StatusItem.GlobalName = StringTable.GetString(-2086214028)
        Me.StatusItem.Name = StringTable.GetString(-2086214028)
        Me.StatusItem.PopupAnimation = DevComponents.DotNetBar.ePopupAnimation.SystemDefault
        Me.StatusItem.PopupType = DevComponents.DotNetBar.ePopupType.ToolBar
        Me.StatusItem.Text = StringTable.GetString(-2086209317)
        Me.StatusItem.Tooltip = StringTable.GetString(-2086209352)
        '
        'BottomDockSite
        '
        Me.BottomDockSite.AccessibleRole = System.Windows.Forms.AccessibleRole.Window
        Me.BottomDockSite.Dock = System.Windows.Forms.DockStyle.Top
        Me.BottomDockSite.DocumentDockContainer = New DevComponents.DotNetBar.DocumentDockContainer()
        Me.BottomDockSite.Location = New System.Drawing.Point(0, 50)
        Me.BottomDockSite.Name = StringTable.GetString(-2086214021)
        Me.BottomDockSite.Size = New System.Drawing.Size(789, 0)
        Me.BottomDockSite.TabIndex = 19
        Me.BottomDockSite.TabStop = False
        '
        'FileMenuItem2
        '
        Me.FileMenuItem2.ImagePaddingHorizontal = 8
        Me.FileMenuItem2.Name = StringTable.GetString(-2086214064)
        '
        'EditMenuItem
        '
        Me.EditMenuItem.ImagePaddingHorizontal = 8
        Me.EditMenuItem.Name = StringTable.GetString(-2086214079)
        '
        'ViewMenuItem
        '
        Me.ViewMenuItem.ImagePaddingHorizontal = 8
        Me.ViewMenuItem.Name = StringTable.GetString(-2086214093)
        '
        'ToolsMenuItem
        '
        Me.ToolsMenuItem.ImagePaddingHorizontal = 8
        Me.ToolsMenuItem.Name = StringTable.GetString(-2086214103)
        '
        'HelpMenuItem
        '
        Me.HelpMenuItem.ImagePaddingHorizontal = 8
        Me.HelpMenuItem.Name = StringTable.GetString(-2086214138)
        '
        'OpenButton
        '
        Me.OpenButton.ImagePaddingHorizontal = 8
        Me.OpenButton.Name = StringTable.GetString(-2086213904)
        '
        'SaveButton
        '
        Me.SaveButton.ImagePaddingHorizontal = 8
        Me.SaveButton.Name = StringTable.GetString(-2086213917)
        '
        'PrintButton
        '
        Me.PrintButton.ImagePaddingHorizontal = 8
        Me.PrintButton.Name = StringTable.GetString(-2086213921)
        '
        'ExportButton
        '
        Me.ExportButton.ImagePaddingHorizontal = 8
        Me.ExportButton.Name = StringTable.GetString(-2086213937)
        '
        'RefreshButton
        '
        Me.RefreshButton.ImagePaddingHorizontal = 8
        Me.RefreshButton.Name = StringTable.GetString(-2086213959)
        '
        'SearchButton
        '
        Me.SearchButton.ImagePaddingHorizontal = 8
        Me.SearchButton.Name = StringTable.GetString(-2086213974)
        '
        'MainBar2
        '
        Me.MainBar2.AccessibleDescription = StringTable.GetString(-2086213990)
        Me.MainBar2.AccessibleName = StringTable.GetString(-2086210795)
        Me.MainBar2.AccessibleRole = System.Windows.Forms.AccessibleRole.StatusBar
        Me.MainBar2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.MainBar2.GrabHandleStyle = DevComponents.DotNetBar.eGrabHandleStyle.ResizeHandle
        Me.MainBar2.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.StatusLabel, Me.InfoLabel, Me.ProgressItem})
        Me.MainBar2.ItemSpacing = 2
        Me.MainBar2.Location = New System.Drawing.Point(0, 502)
        Me.MainBar2.Name = StringTable.GetString(-2086214278)
        Me.MainBar2.Size = New System.Drawing.Size(789, 19)
        Me.MainBar2.Stretch = True
        Me.MainBar2.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.MainBar2.TabIndex = 21
        Me.MainBar2.TabStop = False
        '
        'StatusLabel
        '
        Me.StatusLabel.BorderType = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.StatusLabel.Name = StringTable.GetString(-2086214294)
        Me.StatusLabel.PaddingLeft = 2
        Me.StatusLabel.PaddingRight = 2
        Me.StatusLabel.SingleLineColor = System.Drawing.Color.FromArgb(CType(CType(59, Byte), Integer), CType(CType(97, Byte), Integer), CType(CType(156, Byte), Integer))
        Me.StatusLabel.Stretch = True
        '
        'InfoLabel
        '
        Me.InfoLabel.BorderType = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.InfoLabel.Name = StringTable.GetString(-2086214332)
        Me.InfoLabel.PaddingLeft = 2
        Me.InfoLabel.PaddingRight = 2
        Me.InfoLabel.SingleLineColor = System.Drawing.Color.FromArgb(CType(CType(59, Byte), Integer), CType(CType(97, Byte), Integer), CType(CType(156, Byte), Integer))
        Me.InfoLabel.Width = 100
        '
        'ProgressItem
        '
        Me.ProgressItem.ChunkColor = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(151, Byte), Integer), CType(CType(61, Byte), Integer))
        Me.ProgressItem.ChunkColor2 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(184, Byte), Integer), CType(CType(94, Byte), Integer))
        Me.ProgressItem.ChunkGradientAngle = 90.0!
        Me.ProgressItem.MenuVisibility = DevComponents.DotNetBar.eMenuVisibility.VisibleAlways
        Me.ProgressItem.Name = StringTable.GetString(-2086214347)
        Me.ProgressItem.RecentlyUsed = False
        Me.ProgressItem.Text = StringTable.GetString(-2086214368)
        Me.ProgressItem.Width = 200
        '
        'MenuButton1 .. MenuButton45
        '
        Me.MenuButton1.ImagePaddingHorizontal = 8
        Me.MenuButton1.Name = StringTable.GetString(-2086214380)
        Me.MenuButton2.ImagePaddingHorizontal = 8
        Me.MenuButton2.Name = StringTable.GetString(-2086214395)
        Me.MenuButton3.ImagePaddingHorizontal = 8
        Me.MenuButton3.Name = StringTable.GetString(-2086214159)
        Me.MenuButton4.ImagePaddingHorizontal = 8
        Me.MenuButton4.Name = StringTable.GetString(-2086214162)
        Me.MenuButton5.ImagePaddingHorizontal = 8
        Me.MenuButton5.Name = StringTable.GetString(-2086214178)
        Me.MenuButton6.ImagePaddingHorizontal = 8
        Me.MenuButton6.Name = StringTable.GetString(-2086214194)
        Me.MenuButton7.ImagePaddingHorizontal = 8
        Me.MenuButton7.Name = StringTable.GetString(-2086214216)
        Me.MenuButton8.ImagePaddingHorizontal = 8
        Me.MenuButton8.Name = StringTable.GetString(-2086214230)
        Me.MenuButton9.ImagePaddingHorizontal = 8
        Me.MenuButton9.Name = StringTable.GetString(-2086214266)
        Me.MenuButton10.ImagePaddingHorizontal = 8
        Me.MenuButton10.Name = StringTable.GetString(-2086214544)
        Me.MenuButton11.ImagePaddingHorizontal = 8
        Me.MenuButton11.Name = StringTable.GetString(-2086214547)
        Me.MenuButton12.ImagePaddingHorizontal = 8
        Me.MenuButton12.Name = StringTable.GetString(-2086214568)
        Me.MenuButton13.ImagePaddingHorizontal = 8
        Me.MenuButton13.Name = StringTable.GetString(-2086214581)
        Me.MenuButton14.ImagePaddingHorizontal = 8
        Me.MenuButton14.Name = StringTable.GetString(-2086214618)
        Me.MenuButton15.ImagePaddingHorizontal = 8
        Me.MenuButton15.Name = StringTable.GetString(-2086214628)
        Me.MenuButton16.ImagePaddingHorizontal = 8
        Me.MenuButton16.Name = StringTable.GetString(-2086214648)
        Me.MenuButton17.ImagePaddingHorizontal = 8
        Me.MenuButton17.Name = StringTable.GetString(-2086214428)
        Me.MenuButton18.ImagePaddingHorizontal = 8
        Me.MenuButton18.Name = StringTable.GetString(-2086214448)
        Me.MenuButton19.ImagePaddingHorizontal = 8
        Me.MenuButton19.Name = StringTable.GetString(-2086214454)
        Me.MenuButton20.ImagePaddingHorizontal = 8
        Me.MenuButton20.Name = StringTable.GetString(-2086214489)
        Me.MenuButton21.ImagePaddingHorizontal = 8
        Me.MenuButton21.Name = StringTable.GetString(-2086214498)
        Me.MenuButton22.ImagePaddingHorizontal = 8
        Me.MenuButton22.Name = StringTable.GetString(-2086214517)
        Me.MenuButton23.ImagePaddingHorizontal = 8
        Me.MenuButton23.Name = StringTable.GetString(-2086214812)
        Me.MenuButton24.ImagePaddingHorizontal = 8
        Me.MenuButton24.Name = StringTable.GetString(-2086214826)
        Me.MenuButton25.ImagePaddingHorizontal = 8
        Me.MenuButton25.Name = StringTable.GetString(-2086214848)
        Me.MenuButton26.ImagePaddingHorizontal = 8
        Me.MenuButton26.Name = StringTable.GetString(-2086214852)
        Me.MenuButton27.ImagePaddingHorizontal = 8
        Me.MenuButton27.Name = StringTable.GetString(-2086214868)
        Me.MenuButton28.ImagePaddingHorizontal = 8
        Me.MenuButton28.Name = StringTable.GetString(-2086214883)
        Me.MenuButton29.ImagePaddingHorizontal = 8
        Me.MenuButton29.Name = StringTable.GetString(-2086214899)
        Me.MenuButton30.ImagePaddingHorizontal = 8
        Me.MenuButton30.Name = StringTable.GetString(-2086214657)
        Me.MenuButton31.ImagePaddingHorizontal = 8
        Me.MenuButton31.Name = StringTable.GetString(-2086214680)
        Me.MenuButton32.ImagePaddingHorizontal = 8
        Me.MenuButton32.Name = StringTable.GetString(-2086214715)
        Me.MenuButton33.ImagePaddingHorizontal = 8
        Me.MenuButton33.Name = StringTable.GetString(-2086214735)
        Me.MenuButton34.ImagePaddingHorizontal = 8
        Me.MenuButton34.Name = StringTable.GetString(-2086214749)
        Me.MenuButton35.ImagePaddingHorizontal = 8
        Me.MenuButton35.Name = StringTable.GetString(-2086214780)
        Me.MenuButton36.ImagePaddingHorizontal = 8
        Me.MenuButton36.Name = StringTable.GetString(-2086215053)
        Me.MenuButton37.ImagePaddingHorizontal = 8
        Me.MenuButton37.Name = StringTable.GetString(-2086215064)
        Me.MenuButton38.ImagePaddingHorizontal = 8
        Me.MenuButton38.Name = StringTable.GetString(-2086215079)
        Me.MenuButton39.ImagePaddingHorizontal = 8
        Me.MenuButton39.Name = StringTable.GetString(-2086215115)
        Me.MenuButton40.ImagePaddingHorizontal = 8
        Me.MenuButton40.Name = StringTable.GetString(-2086215134)
        Me.MenuButton41.ImagePaddingHorizontal = 8
        Me.MenuButton41.Name = StringTable.GetString(-2086215139)
        Me.MenuButton42.ImagePaddingHorizontal = 8
        Me.MenuButton42.Name = StringTable.GetString(-2086215153)
        Me.MenuButton43.ImagePaddingHorizontal = 8
        Me.MenuButton43.Name = StringTable.GetString(-2086214920)
        Me.MenuButton44.ImagePaddingHorizontal = 8
        Me.MenuButton44.Name = StringTable.GetString(-2086214935)
        Me.MenuButton45.ImagePaddingHorizontal = 8
        Me.MenuButton45.Name = StringTable.GetString(-2086214969)
        '
        'ToolbarHost
        '
        Me.ToolbarHost.Dock = System.Windows.Forms.DockStyle.Top
        Me.ToolbarHost.Font = New System.Drawing.Font(StringTable.GetString(-2086210548), 9.0!, System.Drawing.FontStyle.Bold)
        Me.ToolbarHost.Location = New System.Drawing.Point(252, 50)
        Me.ToolbarHost.Name = StringTable.GetString(-2086214979)
        Me.ToolbarHost.Size = New System.Drawing.Size(537, 20)
        Me.ToolbarHost.TabIndex = 16
        Me.ToolbarHost.SetCaption(StringTable.GetString(-2086214999))
        Me.ResultsSplitter.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(101, Byte), Integer), CType(CType(147, Byte), Integer), CType(CType(207, Byte), Integer))
        Me.ResultsSplitter.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.ResultsSplitter.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.ResultsSplitter.ExpandableControl = Me.MainPanelEx
        Me.ResultsSplitter.ExpandFillColor = System.Drawing.Color.FromArgb(CType(CType(101, Byte), Integer), CType(CType(147, Byte), Integer), CType(CType(207, Byte), Integer))
        Me.ResultsSplitter.ExpandFillColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.ResultsSplitter.ExpandLineColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ResultsSplitter.ExpandLineColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.ResultsSplitter.GripDarkColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ResultsSplitter.GripDarkColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.ResultsSplitter.GripLightColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ResultsSplitter.GripLightColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.ResultsSplitter.HotBackColor = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(151, Byte), Integer), CType(CType(61, Byte), Integer))
        Me.ResultsSplitter.HotBackColor2 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(184, Byte), Integer), CType(CType(94, Byte), Integer))
        Me.ResultsSplitter.HotBackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemPressedBackground2
        Me.ResultsSplitter.HotBackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemPressedBackground
        Me.ResultsSplitter.HotExpandFillColor = System.Drawing.Color.FromArgb(CType(CType(101, Byte), Integer), CType(CType(147, Byte), Integer), CType(CType(207, Byte), Integer))
        Me.ResultsSplitter.HotExpandFillColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.ResultsSplitter.HotExpandLineColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ResultsSplitter.HotExpandLineColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.ResultsSplitter.HotGripDarkColor = System.Drawing.Color.FromArgb(CType(CType(101, Byte), Integer), CType(CType(147, Byte), Integer), CType(CType(207, Byte), Integer))
        Me.ResultsSplitter.HotGripDarkColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.ResultsSplitter.HotGripLightColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ResultsSplitter.HotGripLightColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        '
        'ResultsSplitter
        '
        Me.ResultsSplitter.Location = New System.Drawing.Point(245, 50)
        Me.ResultsSplitter.Name = StringTable.GetString(-2086215033)
        Me.ResultsSplitter.Size = New System.Drawing.Size(7, 452)
        Me.ResultsSplitter.Style = DevComponents.DotNetBar.eSplitterStyle.Office2007
        Me.ResultsSplitter.TabIndex = 5
        Me.ResultsSplitter.TabStop = False
        '
        'ContentHost
        '
        Me.ContentHost.Cursor = System.Windows.Forms.Cursors.Default
        Me.ContentHost.Dock = System.Windows.Forms.DockStyle.Left
        Me.ContentHost.Font = New System.Drawing.Font(StringTable.GetString(-2086215303), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ContentHost.Location = New System.Drawing.Point(0, 50)
        Me.ContentHost.SetNavigator(Nothing)
        Me.ContentHost.MinimumSize = New System.Drawing.Size(245, 0)
        Me.ContentHost.Name = StringTable.GetString(-2086215313)
        Me.ContentHost.Padding = New System.Windows.Forms.Padding(1)
        Me.ContentHost.Size = New System.Drawing.Size(245, 452)
        Me.ContentHost.TabIndex = 15
        '
        'ImageListIcons
        '
        Me.ImageListIcons.ImageStream = CType(resources.GetObject(StringTable.GetString(-2086215329)), System.Windows.Forms.ImageListStreamer)
        Me.ImageListIcons.TransparentColor = System.Drawing.Color.Magenta
        Me.ImageListIcons.Images.SetKeyName(0, "")
        Me.ImageListIcons.Images.SetKeyName(1, "")
        Me.ImageListIcons.Images.SetKeyName(2, "")
        Me.ImageListIcons.Images.SetKeyName(3, "")
        Me.ImageListIcons.Images.SetKeyName(4, "")
        Me.ImageListIcons.Images.SetKeyName(5, "")
        Me.ImageListIcons.Images.SetKeyName(6, "")
        Me.ImageListIcons.Images.SetKeyName(7, "")
        Me.ImageListIcons.Images.SetKeyName(8, "")
        Me.ImageListIcons.Images.SetKeyName(9, "")
        Me.ImageListIcons.Images.SetKeyName(10, "")
        Me.ImageListIcons.Images.SetKeyName(11, "")
        Me.ImageListIcons.Images.SetKeyName(12, "")
        Me.ImageListIcons.Images.SetKeyName(13, "")
        Me.ImageListIcons.Images.SetKeyName(14, "")
        Me.ImageListIcons.Images.SetKeyName(15, "")
        Me.ImageListIcons.Images.SetKeyName(16, "")
        Me.ImageListIcons.Images.SetKeyName(17, "")
        Me.ImageListIcons.Images.SetKeyName(18, "")
        Me.ImageListIcons.Images.SetKeyName(19, "")
        Me.ImageListIcons.Images.SetKeyName(20, "")
        Me.ImageListIcons.Images.SetKeyName(21, "")
        Me.ImageListIcons.Images.SetKeyName(22, "")
        Me.ImageListIcons.Images.SetKeyName(23, "")
        '
        'ToolbarItemOne
        '
        Me.ToolbarItemOne.BeginGroup = True
        Me.ToolbarItemOne.Image = CType(resources.GetObject(StringTable.GetString(-2086215364)), System.Drawing.Image)
        Me.ToolbarItemOne.ImagePaddingHorizontal = 8
        Me.ToolbarItemOne.Name = StringTable.GetString(-2086215403)
        Me.ToolbarItemOne.Text = StringTable.GetString(-2086215424)
        '
        'ToolbarItemTwo
        '
        Me.ToolbarItemTwo.Image = CType(resources.GetObject(StringTable.GetString(-2086215187)), System.Drawing.Image)
        Me.ToolbarItemTwo.ImagePaddingHorizontal = 8
        Me.ToolbarItemTwo.Name = StringTable.GetString(-2086215226)
        Me.ToolbarItemTwo.Text = StringTable.GetString(-2086215247)
        '
        'ToolbarItemThree
        '
        Me.ToolbarItemThree.Image = CType(resources.GetObject(StringTable.GetString(-2086215273)), System.Drawing.Image)
        Me.ToolbarItemThree.ImagePaddingHorizontal = 8
        Me.ToolbarItemThree.Name = StringTable.GetString(-2086215288)
        Me.ToolbarItemThree.Text = StringTable.GetString(-2086215557)
        '
        'MainRibbonGroup
        '
        Me.MainRibbonGroup.Color = DevComponents.DotNetBar.eRibbonTabGroupColor.Green
        Me.MainRibbonGroup.GroupTitle = StringTable.GetString(-2086215590)
        Me.MainRibbonGroup.Name = StringTable.GetString(-2086215606)
        Me.MainRibbonGroup.Style.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(158, Byte), Integer), CType(CType(159, Byte), Integer))
        Me.MainRibbonGroup.Style.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(226, Byte), Integer))
        Me.MainRibbonGroup.Style.BackColorGradientAngle = 90
        Me.MainRibbonGroup.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.MainRibbonGroup.Style.BorderBottomWidth = 1
        Me.MainRibbonGroup.Style.BorderColor = System.Drawing.Color.FromArgb(CType(CType(154, Byte), Integer), CType(CType(58, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.MainRibbonGroup.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.MainRibbonGroup.Style.BorderLeftWidth = 1
        Me.MainRibbonGroup.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.MainRibbonGroup.Style.BorderRightWidth = 1
        Me.MainRibbonGroup.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.MainRibbonGroup.Style.BorderTopWidth = 1
        Me.MainRibbonGroup.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.MainRibbonGroup.Style.TextColor = System.Drawing.Color.Black
        Me.MainRibbonGroup.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        '
        'MainForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(789, 521)
        Me.Controls.Add(Me.ContainerPanel)
        Me.Controls.Add(Me.ToolbarHost)
        Me.Controls.Add(Me.ResultsSplitter)
        Me.Controls.Add(Me.ContentHost)
        Me.Controls.Add(Me.LeftDockSite)
        Me.Controls.Add(Me.RightDockSite)
        Me.Controls.Add(Me.BottomDockSite)
        Me.Controls.Add(Me.TopDockSite)
        Me.Controls.Add(Me.MainBar2)
        Me.Controls.Add(Me.RightPanelDockSite)
        Me.Controls.Add(Me.BottomPanelDockSite)
        Me.Controls.Add(Me.StatusDockSite)
        Me.Controls.Add(Me.MainDockSite)
        Me.Font = New System.Drawing.Font(StringTable.GetString(-2086215303), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject(StringTable.GetString(-2086215636)), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(736, 450)
        Me.Name = StringTable.GetString(-2086215651)
        Me.Text = StringTable.GetString(-2086215677)
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ContentTabPanel.ResumeLayout(False)
        Me.MainPanelEx.ResumeLayout(False)
        Me.ContainerPanel.ResumeLayout(False)
        Me.StatusDockSite.ResumeLayout(False)
        CType(Me.SecondaryBar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StandardBar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MainBar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MainBar2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
