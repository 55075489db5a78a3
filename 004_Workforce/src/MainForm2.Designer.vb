<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MainForm2
#Region " Windows Form Designer generated code "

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
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainForm2))
        Me.NavigationPane1 = New DevComponents.DotNetBar.NavigationPane
        Me.NavigationPanePanel4 = New DevComponents.DotNetBar.NavigationPanePanel
        Me.ReportPane1 = New HrLinksControl
        Me.btnReports = New DevComponents.DotNetBar.ButtonItem
        Me.NavigationPanePanel8 = New DevComponents.DotNetBar.NavigationPanePanel
        Me.NavigationPanePanel6 = New DevComponents.DotNetBar.NavigationPanePanel
        Me.NavigationPanePanel5 = New DevComponents.DotNetBar.NavigationPanePanel
        Me.NavigationPanePanel2 = New DevComponents.DotNetBar.NavigationPanePanel
        Me.NavigationPanePanel3 = New DevComponents.DotNetBar.NavigationPanePanel
        Me.GraphPane1 = New NavigationPanel
        Me.btnGraphs = New DevComponents.DotNetBar.ButtonItem
        Me.NavigationPanePanel9 = New DevComponents.DotNetBar.NavigationPanePanel
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar
        Me.tvPeople = New System.Windows.Forms.TreeView
        Me.ctxPeople = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmiOpen = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator44 = New System.Windows.Forms.ToolStripSeparator
        Me.ApplicantToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.miNewApplicant = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripSeparator
        Me.miNewOfferLetter = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripSeparator
        Me.miConvert = New System.Windows.Forms.ToolStripMenuItem
        Me.EmployeeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.miNewEmployee = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuLetters = New System.Windows.Forms.ToolStripMenuItem
        Me.miEmployment = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator
        Me.miSeparation = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripSeparator
        Me.miAccrual = New System.Windows.Forms.ToolStripMenuItem
        Me.miReview = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem7 = New System.Windows.Forms.ToolStripSeparator
        Me.miBonusTarget = New System.Windows.Forms.ToolStripMenuItem
        Me.miI9Document = New System.Windows.Forms.ToolStripMenuItem
        Me.miOptionGrant = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem8 = New System.Windows.Forms.ToolStripSeparator
        Me.miPhoto = New System.Windows.Forms.ToolStripMenuItem
        Me.miSuccession = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator
        Me.cmiRefresh = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem9 = New System.Windows.Forms.ToolStripSeparator
        Me.cmiDelete = New System.Windows.Forms.ToolStripMenuItem
        Me.imgContact = New System.Windows.Forms.ImageList(Me.components)
        Me.btnGroup = New DevComponents.DotNetBar.ButtonItem
        Me.NavigationPanePanel1 = New DevComponents.DotNetBar.NavigationPanePanel
        Me.EmployeePane1 = New HomeMenuForm
        Me.btnEmployee = New DevComponents.DotNetBar.ButtonItem
        Me.NavigationPanePanel7 = New DevComponents.DotNetBar.NavigationPanePanel
        Me.CompanyPane1 = New NavigationPanel2
        Me.btnLists = New DevComponents.DotNetBar.ButtonItem
        Me.NavigationPane1.SuspendLayout()
        Me.NavigationPanePanel4.SuspendLayout()
        Me.NavigationPanePanel3.SuspendLayout()
        Me.NavigationPanePanel9.SuspendLayout()
        Me.ctxPeople.SuspendLayout()
        Me.NavigationPanePanel1.SuspendLayout()
        Me.NavigationPanePanel7.SuspendLayout()
        Me.SuspendLayout()
        '
        'NavigationPane1
        '
        Me.NavigationPane1.Controls.Add(Me.NavigationPanePanel1)
        Me.NavigationPane1.Controls.Add(Me.NavigationPanePanel8)
        Me.NavigationPane1.Controls.Add(Me.NavigationPanePanel6)
        Me.NavigationPane1.Controls.Add(Me.NavigationPanePanel5)
        Me.NavigationPane1.Controls.Add(Me.NavigationPanePanel2)
        Me.NavigationPane1.Controls.Add(Me.NavigationPanePanel3)
        Me.NavigationPane1.Controls.Add(Me.NavigationPanePanel9)
        Me.NavigationPane1.Controls.Add(Me.NavigationPanePanel7)
        Me.NavigationPane1.Controls.Add(Me.NavigationPanePanel4)
        Me.NavigationPane1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.NavigationPane1.ItemPaddingBottom = 2
        Me.NavigationPane1.ItemPaddingTop = 2
        Me.NavigationPane1.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.btnEmployee, Me.btnGraphs, Me.btnReports, Me.btnLists, Me.btnGroup})
        Me.NavigationPane1.Location = New System.Drawing.Point(0, 0)
        Me.NavigationPane1.Name = "NavigationPane1"
        Me.NavigationPane1.NavigationBarHeight = 207
        Me.NavigationPane1.Padding = New System.Windows.Forms.Padding(1)
        Me.NavigationPane1.Size = New System.Drawing.Size(210, 508)
        Me.NavigationPane1.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.NavigationPane1.TabIndex = 1
        '
        '
        '
        Me.NavigationPane1.TitlePanel.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.NavigationPane1.TitlePanel.Dock = System.Windows.Forms.DockStyle.Top
        Me.NavigationPane1.TitlePanel.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NavigationPane1.TitlePanel.Location = New System.Drawing.Point(1, 1)
        Me.NavigationPane1.TitlePanel.Name = "TitlePanel"
        Me.NavigationPane1.TitlePanel.Size = New System.Drawing.Size(208, 24)
        Me.NavigationPane1.TitlePanel.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.NavigationPane1.TitlePanel.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.NavigationPane1.TitlePanel.Style.Border = DevComponents.DotNetBar.eBorderType.RaisedInner
        Me.NavigationPane1.TitlePanel.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.NavigationPane1.TitlePanel.Style.BorderSide = CType(((DevComponents.DotNetBar.eBorderSide.Left Or DevComponents.DotNetBar.eBorderSide.Top) _
                    Or DevComponents.DotNetBar.eBorderSide.Bottom), DevComponents.DotNetBar.eBorderSide)
        Me.NavigationPane1.TitlePanel.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.NavigationPane1.TitlePanel.Style.GradientAngle = 90
        Me.NavigationPane1.TitlePanel.Style.MarginLeft = 4
        Me.NavigationPane1.TitlePanel.TabIndex = 0
        Me.NavigationPane1.TitlePanel.Text = "Employees"
        '
        'NavigationPanePanel4
        '
        Me.NavigationPanePanel4.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.NavigationPanePanel4.Controls.Add(Me.ReportPane1)
        Me.NavigationPanePanel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.NavigationPanePanel4.Location = New System.Drawing.Point(1, 1)
        Me.NavigationPanePanel4.Name = "NavigationPanePanel4"
        Me.NavigationPanePanel4.ParentItem = Me.btnReports
        Me.NavigationPanePanel4.Size = New System.Drawing.Size(208, 506)
        Me.NavigationPanePanel4.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.NavigationPanePanel4.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.NavigationPanePanel4.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2
        Me.NavigationPanePanel4.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.NavigationPanePanel4.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.NavigationPanePanel4.Style.GradientAngle = 90
        Me.NavigationPanePanel4.TabIndex = 5
        '
        'ReportPane1
        '
        Me.ReportPane1.BackColor = System.Drawing.Color.White
        Me.ReportPane1.Cursor = System.Windows.Forms.Cursors.Default
        Me.ReportPane1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ReportPane1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ReportPane1.Location = New System.Drawing.Point(0, 0)
        Me.ReportPane1.Name = "ReportPane1"
        Me.ReportPane1.Size = New System.Drawing.Size(208, 506)
        Me.ReportPane1.TabIndex = 0
        '
        'btnReports
        '
        Me.btnReports.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.btnReports.Image = CType(resources.GetObject("btnReports.Image"), System.Drawing.Image)
        Me.btnReports.Name = "btnReports"
        Me.btnReports.OptionGroup = "NavBar"
        Me.btnReports.Text = "Reports"
        '
        'NavigationPanePanel8
        '
        Me.NavigationPanePanel8.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.NavigationPanePanel8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.NavigationPanePanel8.Location = New System.Drawing.Point(1, 1)
        Me.NavigationPanePanel8.Name = "NavigationPanePanel8"
        Me.NavigationPanePanel8.ParentItem = Nothing
        Me.NavigationPanePanel8.Size = New System.Drawing.Size(208, 299)
        Me.NavigationPanePanel8.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.NavigationPanePanel8.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.NavigationPanePanel8.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2
        Me.NavigationPanePanel8.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.NavigationPanePanel8.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.NavigationPanePanel8.Style.GradientAngle = 90
        Me.NavigationPanePanel8.TabIndex = 9
        '
        'NavigationPanePanel6
        '
        Me.NavigationPanePanel6.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.NavigationPanePanel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.NavigationPanePanel6.Location = New System.Drawing.Point(1, 1)
        Me.NavigationPanePanel6.Name = "NavigationPanePanel6"
        Me.NavigationPanePanel6.ParentItem = Nothing
        Me.NavigationPanePanel6.Size = New System.Drawing.Size(208, 299)
        Me.NavigationPanePanel6.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.NavigationPanePanel6.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.NavigationPanePanel6.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2
        Me.NavigationPanePanel6.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.NavigationPanePanel6.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.NavigationPanePanel6.Style.GradientAngle = 90
        Me.NavigationPanePanel6.TabIndex = 7
        '
        'NavigationPanePanel5
        '
        Me.NavigationPanePanel5.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.NavigationPanePanel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.NavigationPanePanel5.Location = New System.Drawing.Point(1, 1)
        Me.NavigationPanePanel5.Name = "NavigationPanePanel5"
        Me.NavigationPanePanel5.ParentItem = Nothing
        Me.NavigationPanePanel5.Size = New System.Drawing.Size(208, 299)
        Me.NavigationPanePanel5.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.NavigationPanePanel5.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.NavigationPanePanel5.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2
        Me.NavigationPanePanel5.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.NavigationPanePanel5.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.NavigationPanePanel5.Style.GradientAngle = 90
        Me.NavigationPanePanel5.TabIndex = 6
        '
        'NavigationPanePanel2
        '
        Me.NavigationPanePanel2.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.NavigationPanePanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.NavigationPanePanel2.Location = New System.Drawing.Point(1, 1)
        Me.NavigationPanePanel2.Name = "NavigationPanePanel2"
        Me.NavigationPanePanel2.ParentItem = Nothing
        Me.NavigationPanePanel2.Size = New System.Drawing.Size(208, 299)
        Me.NavigationPanePanel2.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.NavigationPanePanel2.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.NavigationPanePanel2.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2
        Me.NavigationPanePanel2.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.NavigationPanePanel2.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.NavigationPanePanel2.Style.GradientAngle = 90
        Me.NavigationPanePanel2.TabIndex = 3
        '
        'NavigationPanePanel3
        '
        Me.NavigationPanePanel3.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.NavigationPanePanel3.Controls.Add(Me.GraphPane1)
        Me.NavigationPanePanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.NavigationPanePanel3.Location = New System.Drawing.Point(1, 1)
        Me.NavigationPanePanel3.Name = "NavigationPanePanel3"
        Me.NavigationPanePanel3.ParentItem = Me.btnGraphs
        Me.NavigationPanePanel3.Size = New System.Drawing.Size(208, 299)
        Me.NavigationPanePanel3.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.NavigationPanePanel3.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.NavigationPanePanel3.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2
        Me.NavigationPanePanel3.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.NavigationPanePanel3.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.NavigationPanePanel3.Style.GradientAngle = 90
        Me.NavigationPanePanel3.TabIndex = 4
        '
        'GraphPane1
        '
        Me.GraphPane1.BackColor = System.Drawing.Color.White
        Me.GraphPane1.Cursor = System.Windows.Forms.Cursors.Default
        Me.GraphPane1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GraphPane1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GraphPane1.Location = New System.Drawing.Point(0, 0)
        Me.GraphPane1.Name = "GraphPane1"
        Me.GraphPane1.Size = New System.Drawing.Size(208, 299)
        Me.GraphPane1.TabIndex = 0
        '
        'btnGraphs
        '
        Me.btnGraphs.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.btnGraphs.Image = CType(resources.GetObject("btnGraphs.Image"), System.Drawing.Image)
        Me.btnGraphs.Name = "btnGraphs"
        Me.btnGraphs.OptionGroup = "NavBar"
        Me.btnGraphs.Text = "Graphs"
        '
        'NavigationPanePanel9
        '
        Me.NavigationPanePanel9.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.NavigationPanePanel9.Controls.Add(Me.ProgressBar1)
        Me.NavigationPanePanel9.Controls.Add(Me.tvPeople)
        Me.NavigationPanePanel9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.NavigationPanePanel9.Location = New System.Drawing.Point(1, 1)
        Me.NavigationPanePanel9.Name = "NavigationPanePanel9"
        Me.NavigationPanePanel9.ParentItem = Me.btnGroup
        Me.NavigationPanePanel9.Size = New System.Drawing.Size(208, 299)
        Me.NavigationPanePanel9.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.NavigationPanePanel9.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.NavigationPanePanel9.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2
        Me.NavigationPanePanel9.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.NavigationPanePanel9.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.NavigationPanePanel9.Style.GradientAngle = 90
        Me.NavigationPanePanel9.TabIndex = 10
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(54, 126)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(100, 23)
        Me.ProgressBar1.TabIndex = 2
        Me.ProgressBar1.Visible = False
        '
        'tvPeople
        '
        Me.tvPeople.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.tvPeople.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tvPeople.ContextMenuStrip = Me.ctxPeople
        Me.tvPeople.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tvPeople.HideSelection = False
        Me.tvPeople.ImageIndex = 0
        Me.tvPeople.ImageList = Me.imgContact
        Me.tvPeople.Location = New System.Drawing.Point(0, 0)
        Me.tvPeople.Name = "tvPeople"
        Me.tvPeople.SelectedImageIndex = 0
        Me.tvPeople.ShowLines = False
        Me.tvPeople.ShowNodeToolTips = True
        Me.tvPeople.Size = New System.Drawing.Size(208, 299)
        Me.tvPeople.TabIndex = 3
        '
        'ctxPeople
        '
        Me.ctxPeople.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmiOpen, Me.ToolStripSeparator44, Me.ApplicantToolStripMenuItem, Me.EmployeeToolStripMenuItem, Me.ToolStripMenuItem1, Me.cmiRefresh, Me.ToolStripMenuItem9, Me.cmiDelete})
        Me.ctxPeople.Name = "ContextMenuStrip9999"
        Me.ctxPeople.Size = New System.Drawing.Size(192, 132)
        '
        'cmiOpen
        '
        Me.cmiOpen.Enabled = False
        Me.cmiOpen.Image = CType(resources.GetObject("cmiOpen.Image"), System.Drawing.Image)
        Me.cmiOpen.Name = "cmiOpen"
        Me.cmiOpen.Size = New System.Drawing.Size(191, 22)
        Me.cmiOpen.Text = "Open"
        '
        'ToolStripSeparator44
        '
        Me.ToolStripSeparator44.Name = "ToolStripSeparator44"
        Me.ToolStripSeparator44.Size = New System.Drawing.Size(188, 6)
        Me.ToolStripSeparator44.Tag = ""
        '
        'ApplicantToolStripMenuItem
        '
        Me.ApplicantToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.miNewApplicant, Me.ToolStripMenuItem4, Me.miNewOfferLetter, Me.ToolStripMenuItem5, Me.miConvert})
        Me.ApplicantToolStripMenuItem.Name = "ApplicantToolStripMenuItem"
        Me.ApplicantToolStripMenuItem.Size = New System.Drawing.Size(191, 22)
        Me.ApplicantToolStripMenuItem.Text = "Applicant"
        '
        'miNewApplicant
        '
        Me.miNewApplicant.Name = "miNewApplicant"
        Me.miNewApplicant.Size = New System.Drawing.Size(186, 22)
        Me.miNewApplicant.Text = "New"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(183, 6)
        '
        'miNewOfferLetter
        '
        Me.miNewOfferLetter.Name = "miNewOfferLetter"
        Me.miNewOfferLetter.Size = New System.Drawing.Size(186, 22)
        Me.miNewOfferLetter.Text = "New Offer Letter"
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(183, 6)
        '
        'miConvert
        '
        Me.miConvert.Image = CType(resources.GetObject("miConvert.Image"), System.Drawing.Image)
        Me.miConvert.Name = "miConvert"
        Me.miConvert.Size = New System.Drawing.Size(186, 22)
        Me.miConvert.Text = "Convert to Employee"
        '
        'EmployeeToolStripMenuItem
        '
        Me.EmployeeToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.miNewEmployee, Me.ToolStripMenuItem2, Me.mnuLetters, Me.ToolStripMenuItem6, Me.miAccrual, Me.miReview, Me.ToolStripMenuItem7, Me.miBonusTarget, Me.miI9Document, Me.miOptionGrant, Me.ToolStripMenuItem8, Me.miPhoto, Me.miSuccession})
        Me.EmployeeToolStripMenuItem.Name = "EmployeeToolStripMenuItem"
        Me.EmployeeToolStripMenuItem.Size = New System.Drawing.Size(191, 22)
        Me.EmployeeToolStripMenuItem.Text = "Employee"
        '
        'miNewEmployee
        '
        Me.miNewEmployee.Name = "miNewEmployee"
        Me.miNewEmployee.Size = New System.Drawing.Size(160, 22)
        Me.miNewEmployee.Text = "New"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(157, 6)
        '
        'mnuLetters
        '
        Me.mnuLetters.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.miEmployment, Me.ToolStripMenuItem3, Me.miSeparation})
        Me.mnuLetters.Image = CType(resources.GetObject("mnuLetters.Image"), System.Drawing.Image)
        Me.mnuLetters.Name = "mnuLetters"
        Me.mnuLetters.Size = New System.Drawing.Size(160, 22)
        Me.mnuLetters.Text = "New Letters"
        '
        'miEmployment
        '
        Me.miEmployment.Name = "miEmployment"
        Me.miEmployment.Size = New System.Drawing.Size(199, 22)
        Me.miEmployment.Text = "Employment"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(196, 6)
        '
        'miSeparation
        '
        Me.miSeparation.Name = "miSeparation"
        Me.miSeparation.Size = New System.Drawing.Size(199, 22)
        Me.miSeparation.Text = "Separation"
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        Me.ToolStripMenuItem6.Size = New System.Drawing.Size(157, 6)
        '
        'miAccrual
        '
        Me.miAccrual.Name = "miAccrual"
        Me.miAccrual.Size = New System.Drawing.Size(160, 22)
        Me.miAccrual.Text = "Accrual"
        '
        'miReview
        '
        Me.miReview.Name = "miReview"
        Me.miReview.Size = New System.Drawing.Size(160, 22)
        Me.miReview.Text = "Review"
        '
        'ToolStripMenuItem7
        '
        Me.ToolStripMenuItem7.Name = "ToolStripMenuItem7"
        Me.ToolStripMenuItem7.Size = New System.Drawing.Size(157, 6)
        '
        'miBonusTarget
        '
        Me.miBonusTarget.Name = "miBonusTarget"
        Me.miBonusTarget.Size = New System.Drawing.Size(160, 22)
        Me.miBonusTarget.Text = "Bonus Target"
        '
        'miI9Document
        '
        Me.miI9Document.Name = "miI9Document"
        Me.miI9Document.Size = New System.Drawing.Size(160, 22)
        Me.miI9Document.Text = "Document"
        '
        'miOptionGrant
        '
        Me.miOptionGrant.Image = CType(resources.GetObject("miOptionGrant.Image"), System.Drawing.Image)
        Me.miOptionGrant.Name = "miOptionGrant"
        Me.miOptionGrant.Size = New System.Drawing.Size(160, 22)
        Me.miOptionGrant.Text = "Option Grant"
        '
        'ToolStripMenuItem8
        '
        Me.ToolStripMenuItem8.Name = "ToolStripMenuItem8"
        Me.ToolStripMenuItem8.Size = New System.Drawing.Size(157, 6)
        '
        'miPhoto
        '
        Me.miPhoto.Name = "miPhoto"
        Me.miPhoto.Size = New System.Drawing.Size(160, 22)
        Me.miPhoto.Text = "Photo"
        '
        'miSuccession
        '
        Me.miSuccession.Image = CType(resources.GetObject("miSuccession.Image"), System.Drawing.Image)
        Me.miSuccession.Name = "miSuccession"
        Me.miSuccession.Size = New System.Drawing.Size(160, 22)
        Me.miSuccession.Text = "Succession"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(188, 6)
        '
        'cmiRefresh
        '
        Me.cmiRefresh.Image = CType(resources.GetObject("cmiRefresh.Image"), System.Drawing.Image)
        Me.cmiRefresh.Name = "cmiRefresh"
        Me.cmiRefresh.Size = New System.Drawing.Size(191, 22)
        Me.cmiRefresh.Text = "Refresh"
        '
        'ToolStripMenuItem9
        '
        Me.ToolStripMenuItem9.Name = "ToolStripMenuItem9"
        Me.ToolStripMenuItem9.Size = New System.Drawing.Size(188, 6)
        '
        'cmiDelete
        '
        Me.cmiDelete.Image = CType(resources.GetObject("cmiDelete.Image"), System.Drawing.Image)
        Me.cmiDelete.Name = "cmiDelete"
        Me.cmiDelete.Size = New System.Drawing.Size(191, 22)
        Me.cmiDelete.Text = "Delete"
        '
        'imgContact
        '
        Me.imgContact.ImageStream = CType(resources.GetObject("imgContact.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgContact.TransparentColor = System.Drawing.Color.Transparent
        Me.imgContact.Images.SetKeyName(0, "people.bmp")
        Me.imgContact.Images.SetKeyName(1, "person_employee.bmp")
        Me.imgContact.Images.SetKeyName(2, "person_inactiveEmployee.bmp")
        Me.imgContact.Images.SetKeyName(3, "person_applicant.bmp")
        Me.imgContact.Images.SetKeyName(4, "person_blue.bmp")
        Me.imgContact.Images.SetKeyName(5, "person_greenicon.bmp")
        '
        'btnGroup
        '
        Me.btnGroup.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.btnGroup.Image = CType(resources.GetObject("btnGroup.Image"), System.Drawing.Image)
        Me.btnGroup.Name = "btnGroup"
        Me.btnGroup.OptionGroup = "NavBar"
        Me.btnGroup.Text = "Group"
        '
        'NavigationPanePanel1
        '
        Me.NavigationPanePanel1.ColorScheme.ItemDesignTimeBorder = System.Drawing.Color.Black
        Me.NavigationPanePanel1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.NavigationPanePanel1.Controls.Add(Me.EmployeePane1)
        Me.NavigationPanePanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.NavigationPanePanel1.Location = New System.Drawing.Point(1, 25)
        Me.NavigationPanePanel1.Name = "NavigationPanePanel1"
        Me.NavigationPanePanel1.ParentItem = Me.btnEmployee
        Me.NavigationPanePanel1.Size = New System.Drawing.Size(208, 275)
        Me.NavigationPanePanel1.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.NavigationPanePanel1.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.NavigationPanePanel1.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2
        Me.NavigationPanePanel1.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.NavigationPanePanel1.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.NavigationPanePanel1.Style.GradientAngle = 90
        Me.NavigationPanePanel1.TabIndex = 2
        '
        'EmployeePane1
        '
        Me.EmployeePane1.BackColor = System.Drawing.Color.White
        Me.EmployeePane1.Cursor = System.Windows.Forms.Cursors.Default
        Me.EmployeePane1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.EmployeePane1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EmployeePane1.Location = New System.Drawing.Point(0, 0)
        Me.EmployeePane1.Name = "EmployeePane1"
        Me.EmployeePane1.Size = New System.Drawing.Size(208, 275)
        Me.EmployeePane1.TabIndex = 0
        '
        'btnEmployee
        '
        Me.btnEmployee.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.btnEmployee.Checked = True
        Me.btnEmployee.Image = CType(resources.GetObject("btnEmployee.Image"), System.Drawing.Image)
        Me.btnEmployee.Name = "btnEmployee"
        Me.btnEmployee.OptionGroup = "NavBar"
        Me.btnEmployee.Text = "Employees"
        '
        'NavigationPanePanel7
        '
        Me.NavigationPanePanel7.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.NavigationPanePanel7.Controls.Add(Me.CompanyPane1)
        Me.NavigationPanePanel7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.NavigationPanePanel7.Location = New System.Drawing.Point(1, 1)
        Me.NavigationPanePanel7.Name = "NavigationPanePanel7"
        Me.NavigationPanePanel7.ParentItem = Me.btnLists
        Me.NavigationPanePanel7.Size = New System.Drawing.Size(208, 299)
        Me.NavigationPanePanel7.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.NavigationPanePanel7.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.NavigationPanePanel7.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2
        Me.NavigationPanePanel7.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.NavigationPanePanel7.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.NavigationPanePanel7.Style.GradientAngle = 90
        Me.NavigationPanePanel7.TabIndex = 8
        '
        'CompanyPane1
        '
        Me.CompanyPane1.BackColor = System.Drawing.Color.White
        Me.CompanyPane1.Cursor = System.Windows.Forms.Cursors.Default
        Me.CompanyPane1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CompanyPane1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CompanyPane1.Location = New System.Drawing.Point(0, 0)
        Me.CompanyPane1.Name = "CompanyPane1"
        Me.CompanyPane1.Size = New System.Drawing.Size(208, 299)
        Me.CompanyPane1.TabIndex = 0
        '
        'btnLists
        '
        Me.btnLists.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.btnLists.Image = CType(resources.GetObject("btnLists.Image"), System.Drawing.Image)
        Me.btnLists.Name = "btnLists"
        Me.btnLists.OptionGroup = "NavBar"
        Me.btnLists.Text = "Lists"
        '
        'MainForm2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.NavigationPane1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MinimumSize = New System.Drawing.Size(210, 0)
        Me.Name = "ShortCuts"
        Me.Size = New System.Drawing.Size(210, 508)
        Me.NavigationPane1.ResumeLayout(False)
        Me.NavigationPanePanel4.ResumeLayout(False)
        Me.NavigationPanePanel3.ResumeLayout(False)
        Me.NavigationPanePanel9.ResumeLayout(False)
        Me.ctxPeople.ResumeLayout(False)
        Me.NavigationPanePanel1.ResumeLayout(False)
        Me.NavigationPanePanel7.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents NavigationPane1 As DevComponents.DotNetBar.NavigationPane
    Friend WithEvents NavigationPanePanel1 As DevComponents.DotNetBar.NavigationPanePanel
    Friend WithEvents EmployeePane1 As HomeMenuForm
    Friend WithEvents btnEmployee As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents NavigationPanePanel6 As DevComponents.DotNetBar.NavigationPanePanel
    Friend WithEvents NavigationPanePanel5 As DevComponents.DotNetBar.NavigationPanePanel
    Friend WithEvents NavigationPanePanel2 As DevComponents.DotNetBar.NavigationPanePanel
    Friend WithEvents NavigationPanePanel3 As DevComponents.DotNetBar.NavigationPanePanel
    Friend WithEvents btnGraphs As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents NavigationPanePanel4 As DevComponents.DotNetBar.NavigationPanePanel
    Friend WithEvents btnReports As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents NavigationPanePanel7 As DevComponents.DotNetBar.NavigationPanePanel
    Friend WithEvents btnLists As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents NavigationPanePanel8 As DevComponents.DotNetBar.NavigationPanePanel
    Friend WithEvents GraphPane1 As NavigationPanel
    Friend WithEvents ReportPane1 As HrLinksControl
    Friend WithEvents CompanyPane1 As NavigationPanel2
    Friend WithEvents NavigationPanePanel9 As DevComponents.DotNetBar.NavigationPanePanel
    Friend WithEvents btnGroup As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents tvPeople As System.Windows.Forms.TreeView
    Friend WithEvents ctxPeople As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmiDelete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents imgContact As System.Windows.Forms.ImageList
    Friend WithEvents ApplicantToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miNewApplicant As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents miNewOfferLetter As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents miConvert As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator44 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents EmployeeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miNewEmployee As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuLetters As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miEmployment As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents miSeparation As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents miAccrual As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miReview As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents miBonusTarget As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miI9Document As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miOptionGrant As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents miPhoto As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miSuccession As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmiOpen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmiRefresh As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem9 As System.Windows.Forms.ToolStripSeparator

#End Region

End Class
