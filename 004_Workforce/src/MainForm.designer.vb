Partial Friend NotInheritable Class MainForm
    Inherits DevComponents.DotNetBar.Office2007Form

    Friend WithEvents ResultsSplitter As DevComponents.DotNetBar.ExpandableSplitter
    Friend WithEvents ContentTabPanel As DevComponents.DotNetBar.TabControlPanel
    Friend WithEvents MainPanelEx As DevComponents.DotNetBar.PanelEx
    Friend WithEvents FirstTab As DevComponents.DotNetBar.TabItem
    Friend WithEvents SecondTab As DevComponents.DotNetBar.TabItem
    Friend WithEvents ItemListView As System.Windows.Forms.ListView
    Friend WithEvents IconImageList As System.Windows.Forms.ImageList
    Friend WithEvents ThirdTab As DevComponents.DotNetBar.TabItem
    Friend WithEvents HintToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents ContentHost As MainForm2
    Friend WithEvents ContainerPanel As System.Windows.Forms.Panel
    Friend WithEvents SideHost As ViewHost
    Friend WithEvents ToolbarHost As CaptionControl
    Friend WithEvents BarManager As DevComponents.DotNetBar.DotNetBarManager
    Friend WithEvents TopDockSite As DevComponents.DotNetBar.DockSite
    Friend WithEvents LeftDockSite As DevComponents.DotNetBar.DockSite
    Friend WithEvents RightDockSite As DevComponents.DotNetBar.DockSite
    Friend WithEvents BottomDockSite As DevComponents.DotNetBar.DockSite
    Friend WithEvents FileMenuItem2 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents EditMenuItem As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ViewMenuItem As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ToolsMenuItem As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents HelpMenuItem As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents OpenButton As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents SaveButton As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents PrintButton As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ExportButton As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents RefreshButton As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents SearchButton As DevComponents.DotNetBar.ButtonItem
    Private WithEvents MainBar2 As DevComponents.DotNetBar.Bar
    Friend WithEvents StatusLabel As DevComponents.DotNetBar.LabelItem
    Friend WithEvents InfoLabel As DevComponents.DotNetBar.LabelItem
    Friend WithEvents ProgressItem As DevComponents.DotNetBar.ProgressBarItem
    Friend WithEvents MenuButton1 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents MenuButton2 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents MenuButton3 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents MenuButton4 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents MenuButton5 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents MenuButton6 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents MenuButton7 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents MenuButton8 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents MenuButton9 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents MenuButton10 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents MenuButton11 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents MenuButton12 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents MenuButton13 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents MenuButton14 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents MenuButton15 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents MenuButton16 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents MenuButton17 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents MenuButton18 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents MenuButton19 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents MenuButton20 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents MenuButton21 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents MenuButton22 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents MenuButton23 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents MenuButton24 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents MenuButton25 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents MenuButton26 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents MenuButton27 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents MenuButton28 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents MenuButton29 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents MenuButton30 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents MenuButton31 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents MenuButton32 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents MenuButton33 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents MenuButton34 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents MenuButton35 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents MenuButton36 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents MenuButton37 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents MenuButton38 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents MenuButton39 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents MenuButton40 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents MenuButton41 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents MenuButton42 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents MenuButton43 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents MenuButton44 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents MenuButton45 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents RightPanelDockSite As DevComponents.DotNetBar.DockSite
    Friend WithEvents BottomPanelDockSite As DevComponents.DotNetBar.DockSite
    Friend WithEvents StatusDockSite As DevComponents.DotNetBar.DockSite
    Friend WithEvents SecondaryBar As DevComponents.DotNetBar.Bar
    Friend WithEvents MenuItem1 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents MenuItem2 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents MenuItem3 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents MenuItem4 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents MenuItem5 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents MenuItem6 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents MenuItem7 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents MenuItem8 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents MenuItem9 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents MenuItem10 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents MenuItem11 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents MenuItem12 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents MenuItem13 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents MenuItem14 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents MenuItem15 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents MenuItem16 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents MenuItem17 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents MenuItem18 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents MenuItem19 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents MenuItem20 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents MenuItem21 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents MenuItem22 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents MenuItem23 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents MenuItem24 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents MenuItem25 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents MenuItem26 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents MenuItem27 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents MenuItem28 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents MenuItem29 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents MenuItem30 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents MenuItem31 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents MenuItem32 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents MenuItem33 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents MenuItem34 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents MenuItem35 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents MenuItem36 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents MenuItem37 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents MenuItem38 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents MenuItem39 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents MenuItem40 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents MenuItem41 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents MenuItem42 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents MenuItem43 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents MenuItem44 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents MenuItem45 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents MenuItem46 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents MenuItem47 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents MenuItem48 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents MenuItem49 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents MenuItem50 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents MenuItem51 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents MenuItem52 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents MenuItem53 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents MenuItem54 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents MenuItem55 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents MenuItem56 As DevComponents.DotNetBar.ButtonItem
    Friend StandardBar As DevComponents.DotNetBar.Bar

    ''' <summary>
    ''' The eight items InitializeComponent creates disabled (Open, Print, Delete, Select All, Active,
    ''' Inactive, Export, Refresh); SetMenuItemsEnabled switches them with the active pane.
    ''' </summary>
    Friend ReadOnly Property OpenActionItem() As DevComponents.DotNetBar.ButtonItem
        Get
            Return MenuItem11
        End Get
    End Property
    Friend ReadOnly Property PrintActionItem() As DevComponents.DotNetBar.ButtonItem
        Get
            Return MenuItem14
        End Get
    End Property
    Friend ReadOnly Property DeleteActionItem() As DevComponents.DotNetBar.ButtonItem
        Get
            Return MenuItem17
        End Get
    End Property
    Friend ReadOnly Property SelectAllActionItem() As DevComponents.DotNetBar.ButtonItem
        Get
            Return MenuItem18
        End Get
    End Property
    Friend ReadOnly Property ActiveActionItem() As DevComponents.DotNetBar.ButtonItem
        Get
            Return MenuItem19
        End Get
    End Property
    Friend ReadOnly Property InactiveActionItem() As DevComponents.DotNetBar.ButtonItem
        Get
            Return MenuItem20
        End Get
    End Property
    Friend ReadOnly Property ExportActionItem() As DevComponents.DotNetBar.ButtonItem
        Get
            Return MenuItem24
        End Get
    End Property
    Friend ReadOnly Property RefreshActionItem() As DevComponents.DotNetBar.ButtonItem
        Get
            Return MenuItem25
        End Get
    End Property
End Class
