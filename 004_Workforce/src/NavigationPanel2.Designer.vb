<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class NavigationPanel2
    Inherits Framework.Gui.MDIControl

    'NavigationPanel2 overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents IconList As System.Windows.Forms.ImageList
    Friend WithEvents NewAccountLink As System.Windows.Forms.LinkLabel
    Friend WithEvents NewDepartmentLink As System.Windows.Forms.LinkLabel
    Friend WithEvents NewLocationLink As System.Windows.Forms.LinkLabel
    Friend WithEvents NewPositionLink As System.Windows.Forms.LinkLabel
    Friend WithEvents NewReferralLink As System.Windows.Forms.LinkLabel
    Friend WithEvents HelpToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents TopCaption As CaptionControl
    Friend WithEvents BottomCaption As CaptionControl
    Friend WithEvents DepartmentsLink As System.Windows.Forms.LinkLabel
    Friend WithEvents AccountsLink As System.Windows.Forms.LinkLabel
    Friend WithEvents LocationsLink As System.Windows.Forms.LinkLabel
    Friend WithEvents PositionsLink As System.Windows.Forms.LinkLabel
    Friend WithEvents ReferralsLink As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkPanel As System.Windows.Forms.Panel

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(NavigationPanel2))
        Me.IconList = New System.Windows.Forms.ImageList(Me.components)
        Me.NewAccountLink = New System.Windows.Forms.LinkLabel
        Me.NewDepartmentLink = New System.Windows.Forms.LinkLabel
        Me.NewLocationLink = New System.Windows.Forms.LinkLabel
        Me.NewPositionLink = New System.Windows.Forms.LinkLabel
        Me.NewReferralLink = New System.Windows.Forms.LinkLabel
        Me.HelpToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.DepartmentsLink = New System.Windows.Forms.LinkLabel
        Me.AccountsLink = New System.Windows.Forms.LinkLabel
        Me.TopCaption = New CaptionControl
        Me.BottomCaption = New CaptionControl
        Me.LocationsLink = New System.Windows.Forms.LinkLabel
        Me.PositionsLink = New System.Windows.Forms.LinkLabel
        Me.ReferralsLink = New System.Windows.Forms.LinkLabel
        Me.LinkPanel = New System.Windows.Forms.Panel
        Me.LinkPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'IconList
        '
        Me.IconList.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.IconList.ImageSize = New System.Drawing.Size(16, 16)
        Me.IconList.TransparentColor = System.Drawing.Color.Transparent
        '
        'NewAccountLink
        '
        Me.NewAccountLink.AutoSize = True
        Me.NewAccountLink.Image = CType(resources.GetObject("lnkNewAccount.Image"), System.Drawing.Image)
        Me.NewAccountLink.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.NewAccountLink.LinkArea = New System.Windows.Forms.LinkArea(5, 12)
        Me.NewAccountLink.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.NewAccountLink.Location = New System.Drawing.Point(22, 14)
        Me.NewAccountLink.MinimumSize = New System.Drawing.Size(115, 16)
        Me.NewAccountLink.Name = "lnkNewAccount"
        Me.NewAccountLink.Size = New System.Drawing.Size(115, 18)
        Me.NewAccountLink.TabIndex = 0
        Me.NewAccountLink.TabStop = True
        Me.NewAccountLink.Text = "Create New Account"
        Me.NewAccountLink.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.HelpToolTip.SetToolTip(Me.NewAccountLink, "Create a new Account")
        Me.NewAccountLink.UseCompatibleTextRendering = True
        '
        'NewDepartmentLink
        '
        Me.NewDepartmentLink.AutoSize = True
        Me.NewDepartmentLink.Image = CType(resources.GetObject("lnkNewDepartment.Image"), System.Drawing.Image)
        Me.NewDepartmentLink.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.NewDepartmentLink.LinkArea = New System.Windows.Forms.LinkArea(5, 14)
        Me.NewDepartmentLink.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.NewDepartmentLink.Location = New System.Drawing.Point(22, 42)
        Me.NewDepartmentLink.MinimumSize = New System.Drawing.Size(115, 16)
        Me.NewDepartmentLink.Name = "lnkNewDepartment"
        Me.NewDepartmentLink.Size = New System.Drawing.Size(121, 18)
        Me.NewDepartmentLink.TabIndex = 1
        Me.NewDepartmentLink.TabStop = True
        Me.NewDepartmentLink.Text = "Create New Department"
        Me.NewDepartmentLink.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.HelpToolTip.SetToolTip(Me.NewDepartmentLink, "Create a new Department")
        Me.NewDepartmentLink.UseCompatibleTextRendering = True
        '
        'NewLocationLink
        '
        Me.NewLocationLink.AutoSize = True
        Me.NewLocationLink.Image = CType(resources.GetObject("lnkNewLocation.Image"), System.Drawing.Image)
        Me.NewLocationLink.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.NewLocationLink.LinkArea = New System.Windows.Forms.LinkArea(5, 12)
        Me.NewLocationLink.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.NewLocationLink.Location = New System.Drawing.Point(22, 70)
        Me.NewLocationLink.MinimumSize = New System.Drawing.Size(115, 16)
        Me.NewLocationLink.Name = "lnkNewLocation"
        Me.NewLocationLink.Size = New System.Drawing.Size(115, 18)
        Me.NewLocationLink.TabIndex = 2
        Me.NewLocationLink.TabStop = True
        Me.NewLocationLink.Text = "Create New  Location"
        Me.NewLocationLink.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.HelpToolTip.SetToolTip(Me.NewLocationLink, "Create a new Location")
        Me.NewLocationLink.UseCompatibleTextRendering = True
        '
        'NewPositionLink
        '
        Me.NewPositionLink.AutoSize = True
        Me.NewPositionLink.Image = CType(resources.GetObject("lnkNewPosition.Image"), System.Drawing.Image)
        Me.NewPositionLink.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.NewPositionLink.LinkArea = New System.Windows.Forms.LinkArea(5, 12)
        Me.NewPositionLink.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.NewPositionLink.Location = New System.Drawing.Point(22, 98)
        Me.NewPositionLink.MinimumSize = New System.Drawing.Size(115, 16)
        Me.NewPositionLink.Name = "lnkNewPosition"
        Me.NewPositionLink.Size = New System.Drawing.Size(115, 18)
        Me.NewPositionLink.TabIndex = 3
        Me.NewPositionLink.TabStop = True
        Me.NewPositionLink.Text = "Create New  Position"
        Me.NewPositionLink.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.HelpToolTip.SetToolTip(Me.NewPositionLink, "Create a new Position")
        Me.NewPositionLink.UseCompatibleTextRendering = True
        '
        'NewReferralLink
        '
        Me.NewReferralLink.AutoSize = True
        Me.NewReferralLink.Image = CType(resources.GetObject("lnkNewReferral.Image"), System.Drawing.Image)
        Me.NewReferralLink.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.NewReferralLink.LinkArea = New System.Windows.Forms.LinkArea(5, 12)
        Me.NewReferralLink.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.NewReferralLink.Location = New System.Drawing.Point(22, 126)
        Me.NewReferralLink.MinimumSize = New System.Drawing.Size(115, 16)
        Me.NewReferralLink.Name = "lnkNewReferral"
        Me.NewReferralLink.Size = New System.Drawing.Size(115, 18)
        Me.NewReferralLink.TabIndex = 4
        Me.NewReferralLink.TabStop = True
        Me.NewReferralLink.Text = "Create New  Referral"
        Me.NewReferralLink.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.HelpToolTip.SetToolTip(Me.NewReferralLink, "Create a new Referral")
        Me.NewReferralLink.UseCompatibleTextRendering = True
        '
        'DepartmentsLink
        '
        Me.DepartmentsLink.AutoSize = True
        Me.DepartmentsLink.Image = CType(resources.GetObject("lnkDepartments.Image"), System.Drawing.Image)
        Me.DepartmentsLink.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.DepartmentsLink.LinkArea = New System.Windows.Forms.LinkArea(5, 12)
        Me.DepartmentsLink.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.DepartmentsLink.Location = New System.Drawing.Point(22, 224)
        Me.DepartmentsLink.MinimumSize = New System.Drawing.Size(115, 16)
        Me.DepartmentsLink.Name = "lnkDepartments"
        Me.DepartmentsLink.Size = New System.Drawing.Size(115, 18)
        Me.DepartmentsLink.TabIndex = 8
        Me.DepartmentsLink.TabStop = True
        Me.DepartmentsLink.Text = "Manage Departments"
        Me.DepartmentsLink.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.DepartmentsLink.UseCompatibleTextRendering = True
        '
        'AccountsLink
        '
        Me.AccountsLink.AutoSize = True
        Me.AccountsLink.Image = CType(resources.GetObject("lnkAccounts.Image"), System.Drawing.Image)
        Me.AccountsLink.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.AccountsLink.LinkArea = New System.Windows.Forms.LinkArea(5, 17)
        Me.AccountsLink.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.AccountsLink.Location = New System.Drawing.Point(22, 192)
        Me.AccountsLink.MinimumSize = New System.Drawing.Size(115, 16)
        Me.AccountsLink.Name = "lnkAccounts"
        Me.AccountsLink.Size = New System.Drawing.Size(115, 18)
        Me.AccountsLink.TabIndex = 7
        Me.AccountsLink.TabStop = True
        Me.AccountsLink.Text = "Manage Accounts"
        Me.AccountsLink.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.AccountsLink.UseCompatibleTextRendering = True
        '
        'TopCaption
        '
        Me.TopCaption.Dock = System.Windows.Forms.DockStyle.Top
        Me.TopCaption.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold)
        Me.TopCaption.Location = New System.Drawing.Point(0, 0)
        Me.TopCaption.Name = "XpCaption1"
        Me.TopCaption.Size = New System.Drawing.Size(195, 20)
        Me.TopCaption.TabIndex = 5
        Me.TopCaption.Caption = "Setup"
        '
        'BottomCaption
        '
        Me.BottomCaption.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BottomCaption.Location = New System.Drawing.Point(2, 160)
        Me.BottomCaption.Name = "XpCaption2"
        Me.BottomCaption.Size = New System.Drawing.Size(192, 20)
        Me.BottomCaption.TabIndex = 6
        Me.BottomCaption.Caption = "Main"
        '
        'LocationsLink
        '
        Me.LocationsLink.AutoSize = True
        Me.LocationsLink.Image = CType(resources.GetObject("lnkLocations.Image"), System.Drawing.Image)
        Me.LocationsLink.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LocationsLink.LinkArea = New System.Windows.Forms.LinkArea(5, 12)
        Me.LocationsLink.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.LocationsLink.Location = New System.Drawing.Point(22, 256)
        Me.LocationsLink.MinimumSize = New System.Drawing.Size(115, 16)
        Me.LocationsLink.Name = "lnkLocations"
        Me.LocationsLink.Size = New System.Drawing.Size(115, 18)
        Me.LocationsLink.TabIndex = 9
        Me.LocationsLink.TabStop = True
        Me.LocationsLink.Text = "Manage Locations"
        Me.LocationsLink.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LocationsLink.UseCompatibleTextRendering = True
        '
        'PositionsLink
        '
        Me.PositionsLink.AutoSize = True
        Me.PositionsLink.Image = CType(resources.GetObject("lnkPositions.Image"), System.Drawing.Image)
        Me.PositionsLink.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.PositionsLink.LinkArea = New System.Windows.Forms.LinkArea(5, 12)
        Me.PositionsLink.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.PositionsLink.Location = New System.Drawing.Point(22, 288)
        Me.PositionsLink.MinimumSize = New System.Drawing.Size(115, 16)
        Me.PositionsLink.Name = "lnkPositions"
        Me.PositionsLink.Size = New System.Drawing.Size(115, 18)
        Me.PositionsLink.TabIndex = 10
        Me.PositionsLink.TabStop = True
        Me.PositionsLink.Text = "Manage Positions"
        Me.PositionsLink.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.PositionsLink.UseCompatibleTextRendering = True
        '
        'ReferralsLink
        '
        Me.ReferralsLink.AutoSize = True
        Me.ReferralsLink.Image = CType(resources.GetObject("lnkReferrals.Image"), System.Drawing.Image)
        Me.ReferralsLink.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ReferralsLink.LinkArea = New System.Windows.Forms.LinkArea(5, 12)
        Me.ReferralsLink.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.ReferralsLink.Location = New System.Drawing.Point(22, 320)
        Me.ReferralsLink.MinimumSize = New System.Drawing.Size(115, 16)
        Me.ReferralsLink.Name = "lnkReferrals"
        Me.ReferralsLink.Size = New System.Drawing.Size(115, 18)
        Me.ReferralsLink.TabIndex = 11
        Me.ReferralsLink.TabStop = True
        Me.ReferralsLink.Text = "Manage  References"
        Me.ReferralsLink.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ReferralsLink.UseCompatibleTextRendering = True
        '
        'LinkPanel
        '
        Me.LinkPanel.AutoScroll = True
        Me.LinkPanel.Controls.Add(Me.NewAccountLink)
        Me.LinkPanel.Controls.Add(Me.ReferralsLink)
        Me.LinkPanel.Controls.Add(Me.NewDepartmentLink)
        Me.LinkPanel.Controls.Add(Me.PositionsLink)
        Me.LinkPanel.Controls.Add(Me.NewLocationLink)
        Me.LinkPanel.Controls.Add(Me.LocationsLink)
        Me.LinkPanel.Controls.Add(Me.NewPositionLink)
        Me.LinkPanel.Controls.Add(Me.DepartmentsLink)
        Me.LinkPanel.Controls.Add(Me.NewReferralLink)
        Me.LinkPanel.Controls.Add(Me.AccountsLink)
        Me.LinkPanel.Controls.Add(Me.BottomCaption)
        Me.LinkPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LinkPanel.Location = New System.Drawing.Point(0, 20)
        Me.LinkPanel.Name = "Panel1"
        Me.LinkPanel.Size = New System.Drawing.Size(195, 419)
        Me.LinkPanel.TabIndex = 12
        '
        'NavigationPanel2
        '
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.LinkPanel)
        Me.Controls.Add(Me.TopCaption)
        Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "NavigationPanel2"
        Me.Size = New System.Drawing.Size(195, 439)
        Me.LinkPanel.ResumeLayout(False)
        Me.LinkPanel.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
