Imports Framework.Gui
Imports Framework.Gui.EditorServices
Imports Framework.Gui.Adapters
Imports Database

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CategoryEditorView
    Inherits Framework.Gui.CategoryBaseView

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Navigation = New DevComponents.DotNetBar.ItemPanel()
        Me.navGeneral = New DevComponents.DotNetBar.ButtonItem()
        Me.navScore = New DevComponents.DotNetBar.ButtonItem()
        Me.PanelManager1 = New Common.PanelManager()
        Me.pnlGeneral = New Common.ManagedPanel()
        Me.CategoryAcronymEditor1 = New Framework.Gui.Editors.CategoryAcronym()
        Me.CategoryCategoryTypeIDEditor1 = New Framework.Gui.Editors.CategoryCategoryTypeID()
        Me.CategoryDescriptionEditor1 = New Framework.Gui.Editors.CategoryDescription()
        Me.CategoryNameEditor1 = New Framework.Gui.Editors.CategoryName()
        Me.CategoryParentIDEditor1 = New Framework.Gui.Editors.CategoryParentID()
        Me.CategorySequenceEditor1 = New Framework.Gui.Editors.CategorySequence()
        Me.pnlScore = New Common.ManagedPanel()
        Me.ScoreListPane1 = New ScoreListPane()
        Me.FocusProvider1 = New Common.XPFocusProvider(Me.components)
        Me.PanelManager1.SuspendLayout()
        Me.pnlGeneral.SuspendLayout()
        Me.pnlScore.SuspendLayout()
        Me.SuspendLayout()
        '
        'Navigation
        '
        Me.Navigation.BackgroundStyle.BackColor = System.Drawing.Color.White
        Me.Navigation.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.Navigation.BackgroundStyle.BorderBottomWidth = 1
        Me.Navigation.BackgroundStyle.BorderColor = System.Drawing.Color.CornflowerBlue
        Me.Navigation.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.Navigation.BackgroundStyle.BorderLeftWidth = 1
        Me.Navigation.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.Navigation.BackgroundStyle.BorderRightWidth = 1
        Me.Navigation.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.Navigation.BackgroundStyle.BorderTopWidth = 1
        Me.Navigation.BackgroundStyle.PaddingBottom = 1
        Me.Navigation.BackgroundStyle.PaddingLeft = 1
        Me.Navigation.BackgroundStyle.PaddingRight = 1
        Me.Navigation.BackgroundStyle.PaddingTop = 1
        Me.Navigation.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.navGeneral, Me.navScore})
        Me.Navigation.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.Navigation.LicenseKey = StringTable.GetString(-2086210330)
        Me.Navigation.Location = New System.Drawing.Point(5, 3)
        Me.Navigation.Name = StringTable.GetString(-2086243311)
        Me.Navigation.Size = New System.Drawing.Size(150, 241)
        Me.Navigation.TabIndex = 0
        '
        'navGeneral
        '
        Me.navGeneral.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.navGeneral.Checked = True
        Me.navGeneral.Image = CType(Resources2.GetBitmap39(), System.Drawing.Image)
        Me.navGeneral.Name = StringTable.GetString(-2086243326)
        Me.navGeneral.Text = StringTable.GetString(-2086243085)
        '
        'navScore
        '
        Me.navScore.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.navScore.Image = CType(Resources2.GetBitmap82(), System.Drawing.Image)
        Me.navScore.Name = StringTable.GetString(-2086242131)
        Me.navScore.Text = StringTable.GetString(-2086242148)
        '
        'PanelManager1
        '
        Me.PanelManager1.BackColor = System.Drawing.Color.White
        Me.PanelManager1.Controls.Add(Me.pnlGeneral)
        Me.PanelManager1.Controls.Add(Me.pnlScore)
        Me.PanelManager1.Dock = System.Windows.Forms.DockStyle.Right
        Me.PanelManager1.Location = New System.Drawing.Point(167, 3)
        Me.PanelManager1.Name = StringTable.GetString(-2086243105)
        Me.PanelManager1.SelectedIndex = 0
        Me.PanelManager1.SelectedPanel = Me.pnlGeneral
        Me.PanelManager1.Size = New System.Drawing.Size(510, 494)
        Me.PanelManager1.TabIndex = 1
        '
        'pnlGeneral
        '
        Me.pnlGeneral.Controls.Add(Me.CategoryAcronymEditor1)
        Me.pnlGeneral.Controls.Add(Me.CategoryCategoryTypeIDEditor1)
        Me.pnlGeneral.Controls.Add(Me.CategoryDescriptionEditor1)
        Me.pnlGeneral.Controls.Add(Me.CategoryNameEditor1)
        Me.pnlGeneral.Controls.Add(Me.CategoryParentIDEditor1)
        Me.pnlGeneral.Controls.Add(Me.CategorySequenceEditor1)
        Me.pnlGeneral.Location = New System.Drawing.Point(0, 0)
        Me.pnlGeneral.Name = StringTable.GetString(-2086243125)
        Me.pnlGeneral.Size = New System.Drawing.Size(510, 494)
        Me.pnlGeneral.Text = StringTable.GetString(-2086223553)
        '
        'CategoryAcronymEditor1
        '
        Me.CategoryAcronymEditor1.BackColor = System.Drawing.SystemColors.Window
        Me.CategoryAcronymEditor1.BorderColor = System.Drawing.SystemColors.ActiveBorder
        Me.CategoryAcronymEditor1.Font = New System.Drawing.Font(StringTable.GetString(-2086219180), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CategoryAcronymEditor1.Label = StringTable.GetString(-2086242175)
        Me.CategoryAcronymEditor1.LabelFont = New System.Drawing.Font(StringTable.GetString(-2086219180), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CategoryAcronymEditor1.LabelForeColor = System.Drawing.SystemColors.ControlText
        Me.CategoryAcronymEditor1.LabelOrientation = Common.LabelOrientation.Top
        Me.CategoryAcronymEditor1.Location = New System.Drawing.Point(20, 13)
        Me.CategoryAcronymEditor1.Multiline = False
        Me.CategoryAcronymEditor1.Name = StringTable.GetString(-2086246537)
        Me.CategoryAcronymEditor1.Size = New System.Drawing.Size(185, 40)
        Me.CategoryAcronymEditor1.TabIndex = 0
        '
        'CategoryCategoryTypeIDEditor1
        '
        Me.CategoryCategoryTypeIDEditor1.AllowDrop = True
        Me.CategoryCategoryTypeIDEditor1.BackColor = System.Drawing.SystemColors.Window
        Me.CategoryCategoryTypeIDEditor1.BorderColor = System.Drawing.SystemColors.ActiveBorder
        Me.CategoryCategoryTypeIDEditor1.Enabled = True
        Me.CategoryCategoryTypeIDEditor1.Font = New System.Drawing.Font(StringTable.GetString(-2086219180), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CategoryCategoryTypeIDEditor1.Label = StringTable.GetString(-2086246572)
        Me.CategoryCategoryTypeIDEditor1.LabelFont = New System.Drawing.Font(StringTable.GetString(-2086219180), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CategoryCategoryTypeIDEditor1.LabelForeColor = System.Drawing.SystemColors.ControlText
        Me.CategoryCategoryTypeIDEditor1.LabelOrientation = Common.LabelOrientation.Top
        Me.CategoryCategoryTypeIDEditor1.Location = New System.Drawing.Point(20, 190)
        Me.CategoryCategoryTypeIDEditor1.Name = StringTable.GetString(-2086246592)
        Me.CategoryCategoryTypeIDEditor1.SelectedValue = 0
        Me.CategoryCategoryTypeIDEditor1.Size = New System.Drawing.Size(405, 40)
        Me.CategoryCategoryTypeIDEditor1.TabIndex = 3
        '
        'CategoryDescriptionEditor1
        '
        Me.CategoryDescriptionEditor1.BackColor = System.Drawing.SystemColors.Window
        Me.CategoryDescriptionEditor1.BorderColor = System.Drawing.SystemColors.ActiveBorder
        Me.CategoryDescriptionEditor1.Font = New System.Drawing.Font(StringTable.GetString(-2086219180), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CategoryDescriptionEditor1.Label = StringTable.GetString(-2086246612)
        Me.CategoryDescriptionEditor1.LabelFont = New System.Drawing.Font(StringTable.GetString(-2086219180), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CategoryDescriptionEditor1.LabelForeColor = System.Drawing.SystemColors.ControlText
        Me.CategoryDescriptionEditor1.LabelOrientation = Common.LabelOrientation.Top
        Me.CategoryDescriptionEditor1.Location = New System.Drawing.Point(20, 133)
        Me.CategoryDescriptionEditor1.Multiline = False
        Me.CategoryDescriptionEditor1.Name = StringTable.GetString(-2086246626)
        Me.CategoryDescriptionEditor1.Size = New System.Drawing.Size(405, 40)
        Me.CategoryDescriptionEditor1.TabIndex = 2
        '
        'CategoryNameEditor1
        '
        Me.CategoryNameEditor1.BackColor = System.Drawing.SystemColors.Window
        Me.CategoryNameEditor1.BorderColor = System.Drawing.SystemColors.ActiveBorder
        Me.CategoryNameEditor1.Font = New System.Drawing.Font(StringTable.GetString(-2086219180), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CategoryNameEditor1.Label = StringTable.GetString(-2086222666)
        Me.CategoryNameEditor1.LabelFont = New System.Drawing.Font(StringTable.GetString(-2086219180), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CategoryNameEditor1.LabelForeColor = System.Drawing.SystemColors.ControlText
        Me.CategoryNameEditor1.LabelOrientation = Common.LabelOrientation.Top
        Me.CategoryNameEditor1.Location = New System.Drawing.Point(20, 68)
        Me.CategoryNameEditor1.Multiline = False
        Me.CategoryNameEditor1.Name = StringTable.GetString(-2086246401)
        Me.CategoryNameEditor1.Size = New System.Drawing.Size(405, 40)
        Me.CategoryNameEditor1.TabIndex = 1
        '
        'CategoryParentIDEditor1
        '
        Me.CategoryParentIDEditor1.AllowDrop = True
        Me.CategoryParentIDEditor1.BackColor = System.Drawing.SystemColors.Window
        Me.CategoryParentIDEditor1.BorderColor = System.Drawing.SystemColors.ActiveBorder
        Me.CategoryParentIDEditor1.Enabled = True
        Me.CategoryParentIDEditor1.Font = New System.Drawing.Font(StringTable.GetString(-2086219180), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CategoryParentIDEditor1.Label = StringTable.GetString(-2086246447)
        Me.CategoryParentIDEditor1.LabelFont = New System.Drawing.Font(StringTable.GetString(-2086219180), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CategoryParentIDEditor1.LabelForeColor = System.Drawing.SystemColors.ControlText
        Me.CategoryParentIDEditor1.LabelOrientation = Common.LabelOrientation.Top
        Me.CategoryParentIDEditor1.Location = New System.Drawing.Point(20, 248)
        Me.CategoryParentIDEditor1.Name = StringTable.GetString(-2086246449)
        Me.CategoryParentIDEditor1.SelectedValue = 0
        Me.CategoryParentIDEditor1.Size = New System.Drawing.Size(405, 40)
        Me.CategoryParentIDEditor1.TabIndex = 4
        '
        'CategorySequenceEditor1
        '
        Me.CategorySequenceEditor1.AllowDrop = True
        Me.CategorySequenceEditor1.BackColor = System.Drawing.SystemColors.Window
        Me.CategorySequenceEditor1.BorderColor = System.Drawing.SystemColors.ActiveBorder
        Me.CategorySequenceEditor1.DecimalPlaces = 2
        Me.CategorySequenceEditor1.Enabled = True
        Me.CategorySequenceEditor1.Font = New System.Drawing.Font(StringTable.GetString(-2086219180), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CategorySequenceEditor1.Increment = New Decimal(New Integer() {100, 0, 0, 0})
        Me.CategorySequenceEditor1.Label = StringTable.GetString(-2086246483)
        Me.CategorySequenceEditor1.LabelFont = New System.Drawing.Font(StringTable.GetString(-2086219180), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CategorySequenceEditor1.LabelForeColor = System.Drawing.SystemColors.ControlText
        Me.CategorySequenceEditor1.LabelOrientation = Common.LabelOrientation.Top
        Me.CategorySequenceEditor1.Location = New System.Drawing.Point(20, 309)
        Me.CategorySequenceEditor1.Maximum = New Decimal(New Integer() {276447231, 23283, 0, 0})
        Me.CategorySequenceEditor1.Minimum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.CategorySequenceEditor1.Name = StringTable.GetString(-2086246500)
        Me.CategorySequenceEditor1.Size = New System.Drawing.Size(185, 40)
        Me.CategorySequenceEditor1.TabIndex = 5
        Me.CategorySequenceEditor1.ThousandsSeparator = True
        Me.CategorySequenceEditor1.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'pnlScore
        '
        Me.pnlScore.Controls.Add(Me.ScoreListPane1)
        Me.pnlScore.Location = New System.Drawing.Point(0, 0)
        Me.pnlScore.Name = StringTable.GetString(-2086246798)
        Me.pnlScore.Padding = New System.Windows.Forms.Padding(1)
        Me.pnlScore.Size = New System.Drawing.Size(0, 0)
        Me.pnlScore.Text = StringTable.GetString(-2086242148)
        '
        'ScoreListPane1
        '
        Me.ScoreListPane1.Cursor = System.Windows.Forms.Cursors.Default
        Me.ScoreListPane1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ScoreListPane1.Font = New System.Drawing.Font(StringTable.GetString(-2086215303), 8.25!)
        Me.ScoreListPane1.Location = New System.Drawing.Point(1, 1)
        Me.ScoreListPane1.Name = StringTable.GetString(-2086246815)
        Me.ScoreListPane1.Size = New System.Drawing.Size(0, 0)
        Me.ScoreListPane1.TabIndex = 0
        '
        'CategoryEditorView
        '
        Me.Controls.Add(Me.Navigation)
        Me.Controls.Add(Me.PanelManager1)
        Me.Font = New System.Drawing.Font(StringTable.GetString(-2086215303), 8.25!)
        Me.Name = StringTable.GetString(-2086246818)
        Me.Padding = New System.Windows.Forms.Padding(3)
        Me.Size = New System.Drawing.Size(680, 500)
        Me.PanelManager1.ResumeLayout(False)
        Me.pnlGeneral.ResumeLayout(False)
        Me.pnlScore.ResumeLayout(False)
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents Navigation As DevComponents.DotNetBar.ItemPanel
    Friend WithEvents PanelManager1 As Common.PanelManager
    Friend WithEvents pnlGeneral As Common.ManagedPanel
    Friend WithEvents pnlScore As Common.ManagedPanel
    Friend WithEvents ScoreListPane1 As ScoreListPane
    Friend WithEvents navScore As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents navGeneral As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents FocusProvider1 As Common.XPFocusProvider
    Friend WithEvents CategoryAcronymEditor1 As Framework.Gui.Editors.CategoryAcronym
    Friend WithEvents CategoryCategoryTypeIDEditor1 As Framework.Gui.Editors.CategoryCategoryTypeID
    Friend WithEvents CategoryDescriptionEditor1 As Framework.Gui.Editors.CategoryDescription
    Friend WithEvents CategoryNameEditor1 As Framework.Gui.Editors.CategoryName
    Friend WithEvents CategoryParentIDEditor1 As Framework.Gui.Editors.CategoryParentID
    Friend WithEvents CategorySequenceEditor1 As Framework.Gui.Editors.CategorySequence
End Class
