<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class HrLinksControl
    Inherits Framework.Gui.MDIControl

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(HrLinksControl))
        Me.Icons = New System.Windows.Forms.ImageList(Me.components)
        Me.AccrualsLink = New System.Windows.Forms.LinkLabel
        Me.lnkApplicants = New System.Windows.Forms.LinkLabel
        Me.BonusLink = New System.Windows.Forms.LinkLabel
        Me.CompensationLink = New System.Windows.Forms.LinkLabel
        Me.Tips = New System.Windows.Forms.ToolTip(Me.components)
        Me.DepartmentLink = New System.Windows.Forms.LinkLabel
        Me.DocumentsLink = New System.Windows.Forms.LinkLabel
        Me.FamilyLeaveLink = New System.Windows.Forms.LinkLabel
        Me.lnkEmployees = New System.Windows.Forms.LinkLabel
        Me.StockLink = New System.Windows.Forms.LinkLabel
        Me.PlanLink = New System.Windows.Forms.LinkLabel
        Me.TermsLink = New System.Windows.Forms.LinkLabel
        Me.LocationsLink = New System.Windows.Forms.LinkLabel
        Me.ReviewsLink = New System.Windows.Forms.LinkLabel
        Me.LinkPanel = New System.Windows.Forms.Panel
        Me.CaptionBar = New CaptionControl
        Me.LinkPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'Icons
        '
        Me.Icons.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.Icons.ImageSize = New System.Drawing.Size(16, 16)
        Me.Icons.TransparentColor = System.Drawing.Color.Transparent
        '
        'AccrualsLink
        '
        Me.AccrualsLink.AutoSize = True
        Me.AccrualsLink.Image = CType(resources.GetObject("lnkAccruals.Image"), System.Drawing.Image)
        Me.AccrualsLink.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.AccrualsLink.LinkArea = New System.Windows.Forms.LinkArea(5, 10)
        Me.AccrualsLink.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.AccrualsLink.Location = New System.Drawing.Point(13, 10)
        Me.AccrualsLink.MinimumSize = New System.Drawing.Size(115, 16)
        Me.AccrualsLink.Name = "lnkAccruals"
        Me.AccrualsLink.Size = New System.Drawing.Size(115, 18)
        Me.AccrualsLink.TabIndex = 0
        Me.AccrualsLink.TabStop = True
        Me.AccrualsLink.Text = "Accruals"
        Me.AccrualsLink.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.AccrualsLink.UseCompatibleTextRendering = True
        '
        'lnkApplicants
        '
        Me.lnkApplicants.AutoSize = True
        Me.lnkApplicants.Image = CType(resources.GetObject("lnkApplicants.Image"), System.Drawing.Image)
        Me.lnkApplicants.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lnkApplicants.LinkArea = New System.Windows.Forms.LinkArea(5, 14)
        Me.lnkApplicants.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnkApplicants.Location = New System.Drawing.Point(13, 38)
        Me.lnkApplicants.MinimumSize = New System.Drawing.Size(115, 16)
        Me.lnkApplicants.Name = "lnkApplicants"
        Me.lnkApplicants.Size = New System.Drawing.Size(115, 18)
        Me.lnkApplicants.TabIndex = 1
        Me.lnkApplicants.TabStop = True
        Me.lnkApplicants.Text = "Applicants"
        Me.lnkApplicants.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lnkApplicants.UseCompatibleTextRendering = True
        '
        'BonusLink
        '
        Me.BonusLink.AutoSize = True
        Me.BonusLink.Image = CType(resources.GetObject("lnkBonus.Image"), System.Drawing.Image)
        Me.BonusLink.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BonusLink.LinkArea = New System.Windows.Forms.LinkArea(5, 12)
        Me.BonusLink.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.BonusLink.Location = New System.Drawing.Point(13, 66)
        Me.BonusLink.MinimumSize = New System.Drawing.Size(115, 16)
        Me.BonusLink.Name = "lnkBonus"
        Me.BonusLink.Size = New System.Drawing.Size(115, 18)
        Me.BonusLink.TabIndex = 2
        Me.BonusLink.TabStop = True
        Me.BonusLink.Text = "Bonus"
        Me.BonusLink.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BonusLink.UseCompatibleTextRendering = True
        '
        'CompensationLink
        '
        Me.CompensationLink.AutoSize = True
        Me.CompensationLink.Image = CType(resources.GetObject("lnkComp.Image"), System.Drawing.Image)
        Me.CompensationLink.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CompensationLink.LinkArea = New System.Windows.Forms.LinkArea(5, 17)
        Me.CompensationLink.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.CompensationLink.Location = New System.Drawing.Point(13, 94)
        Me.CompensationLink.MinimumSize = New System.Drawing.Size(115, 16)
        Me.CompensationLink.Name = "lnkComp"
        Me.CompensationLink.Size = New System.Drawing.Size(115, 18)
        Me.CompensationLink.TabIndex = 3
        Me.CompensationLink.TabStop = True
        Me.CompensationLink.Text = "Compensation"
        Me.CompensationLink.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CompensationLink.UseCompatibleTextRendering = True
        '
        'DepartmentLink
        '
        Me.DepartmentLink.AutoSize = True
        Me.DepartmentLink.Image = CType(resources.GetObject("lnkDepartment.Image"), System.Drawing.Image)
        Me.DepartmentLink.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.DepartmentLink.LinkArea = New System.Windows.Forms.LinkArea(5, 10)
        Me.DepartmentLink.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.DepartmentLink.Location = New System.Drawing.Point(13, 122)
        Me.DepartmentLink.MinimumSize = New System.Drawing.Size(115, 16)
        Me.DepartmentLink.Name = "lnkDepartment"
        Me.DepartmentLink.Size = New System.Drawing.Size(115, 18)
        Me.DepartmentLink.TabIndex = 4
        Me.DepartmentLink.TabStop = True
        Me.DepartmentLink.Text = "Departments"
        Me.DepartmentLink.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.DepartmentLink.UseCompatibleTextRendering = True
        '
        'DocumentsLink
        '
        Me.DocumentsLink.AutoSize = True
        Me.DocumentsLink.Image = CType(resources.GetObject("lnkDocuments.Image"), System.Drawing.Image)
        Me.DocumentsLink.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.DocumentsLink.LinkArea = New System.Windows.Forms.LinkArea(5, 14)
        Me.DocumentsLink.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.DocumentsLink.Location = New System.Drawing.Point(13, 206)
        Me.DocumentsLink.MinimumSize = New System.Drawing.Size(115, 16)
        Me.DocumentsLink.Name = "lnkDocuments"
        Me.DocumentsLink.Size = New System.Drawing.Size(115, 18)
        Me.DocumentsLink.TabIndex = 5
        Me.DocumentsLink.TabStop = True
        Me.DocumentsLink.Text = "Documents"
        Me.DocumentsLink.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.DocumentsLink.UseCompatibleTextRendering = True
        '
        'FamilyLeaveLink
        '
        Me.FamilyLeaveLink.AutoSize = True
        Me.FamilyLeaveLink.Image = CType(resources.GetObject("lnkFMLA.Image"), System.Drawing.Image)
        Me.FamilyLeaveLink.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.FamilyLeaveLink.LinkArea = New System.Windows.Forms.LinkArea(5, 17)
        Me.FamilyLeaveLink.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.FamilyLeaveLink.Location = New System.Drawing.Point(13, 178)
        Me.FamilyLeaveLink.MinimumSize = New System.Drawing.Size(115, 16)
        Me.FamilyLeaveLink.Name = "lnkFMLA"
        Me.FamilyLeaveLink.Size = New System.Drawing.Size(115, 18)
        Me.FamilyLeaveLink.TabIndex = 7
        Me.FamilyLeaveLink.TabStop = True
        Me.FamilyLeaveLink.Text = "Leave"
        Me.FamilyLeaveLink.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.FamilyLeaveLink.UseCompatibleTextRendering = True
        '
        'lnkEmployees
        '
        Me.lnkEmployees.AutoSize = True
        Me.lnkEmployees.Image = CType(resources.GetObject("lnkEmployees.Image"), System.Drawing.Image)
        Me.lnkEmployees.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lnkEmployees.LinkArea = New System.Windows.Forms.LinkArea(5, 12)
        Me.lnkEmployees.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnkEmployees.Location = New System.Drawing.Point(13, 150)
        Me.lnkEmployees.MinimumSize = New System.Drawing.Size(115, 16)
        Me.lnkEmployees.Name = "lnkEmployees"
        Me.lnkEmployees.Size = New System.Drawing.Size(115, 18)
        Me.lnkEmployees.TabIndex = 6
        Me.lnkEmployees.TabStop = True
        Me.lnkEmployees.Text = "Employees"
        Me.lnkEmployees.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lnkEmployees.UseCompatibleTextRendering = True
        '
        'StockLink
        '
        Me.StockLink.AutoSize = True
        Me.StockLink.Image = CType(resources.GetObject("lnkStock.Image"), System.Drawing.Image)
        Me.StockLink.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.StockLink.LinkArea = New System.Windows.Forms.LinkArea(5, 13)
        Me.StockLink.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.StockLink.Location = New System.Drawing.Point(13, 290)
        Me.StockLink.MinimumSize = New System.Drawing.Size(115, 16)
        Me.StockLink.Name = "lnkStock"
        Me.StockLink.Size = New System.Drawing.Size(115, 18)
        Me.StockLink.TabIndex = 12
        Me.StockLink.TabStop = True
        Me.StockLink.Text = "Stock"
        Me.StockLink.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.StockLink.UseCompatibleTextRendering = True
        '
        'PlanLink
        '
        Me.PlanLink.AutoSize = True
        Me.PlanLink.Image = CType(resources.GetObject("lnkPlan.Image"), System.Drawing.Image)
        Me.PlanLink.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.PlanLink.LinkArea = New System.Windows.Forms.LinkArea(5, 15)
        Me.PlanLink.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.PlanLink.Location = New System.Drawing.Point(13, 318)
        Me.PlanLink.MinimumSize = New System.Drawing.Size(115, 16)
        Me.PlanLink.Name = "lnkPlan"
        Me.PlanLink.Size = New System.Drawing.Size(115, 18)
        Me.PlanLink.TabIndex = 13
        Me.PlanLink.TabStop = True
        Me.PlanLink.Text = "Plan"
        Me.PlanLink.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.PlanLink.UseCompatibleTextRendering = True
        '
        'TermsLink
        '
        Me.TermsLink.AutoSize = True
        Me.TermsLink.Image = CType(resources.GetObject("lnkTerms.Image"), System.Drawing.Image)
        Me.TermsLink.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.TermsLink.LinkArea = New System.Windows.Forms.LinkArea(5, 12)
        Me.TermsLink.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.TermsLink.Location = New System.Drawing.Point(13, 346)
        Me.TermsLink.MinimumSize = New System.Drawing.Size(115, 16)
        Me.TermsLink.Name = "lnkTerms"
        Me.TermsLink.Size = New System.Drawing.Size(115, 18)
        Me.TermsLink.TabIndex = 14
        Me.TermsLink.TabStop = True
        Me.TermsLink.Text = "Terminations"
        Me.TermsLink.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.TermsLink.UseCompatibleTextRendering = True
        '
        'LocationsLink
        '
        Me.LocationsLink.AutoSize = True
        Me.LocationsLink.Image = CType(resources.GetObject("lnkLocations.Image"), System.Drawing.Image)
        Me.LocationsLink.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LocationsLink.LinkArea = New System.Windows.Forms.LinkArea(5, 10)
        Me.LocationsLink.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.LocationsLink.Location = New System.Drawing.Point(13, 234)
        Me.LocationsLink.MinimumSize = New System.Drawing.Size(115, 16)
        Me.LocationsLink.Name = "lnkLocations"
        Me.LocationsLink.Size = New System.Drawing.Size(115, 18)
        Me.LocationsLink.TabIndex = 8
        Me.LocationsLink.TabStop = True
        Me.LocationsLink.Text = "Locations"
        Me.LocationsLink.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LocationsLink.UseCompatibleTextRendering = True
        '
        'ReviewsLink
        '
        Me.ReviewsLink.AutoSize = True
        Me.ReviewsLink.Image = CType(resources.GetObject("lnkReviews.Image"), System.Drawing.Image)
        Me.ReviewsLink.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ReviewsLink.LinkArea = New System.Windows.Forms.LinkArea(5, 17)
        Me.ReviewsLink.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.ReviewsLink.Location = New System.Drawing.Point(13, 262)
        Me.ReviewsLink.MinimumSize = New System.Drawing.Size(115, 16)
        Me.ReviewsLink.Name = "lnkReviews"
        Me.ReviewsLink.Size = New System.Drawing.Size(115, 18)
        Me.ReviewsLink.TabIndex = 11
        Me.ReviewsLink.TabStop = True
        Me.ReviewsLink.Text = "Evaluation Tracking"
        Me.ReviewsLink.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Tips.SetToolTip(Me.ReviewsLink, "Employee evaluations")
        Me.ReviewsLink.UseCompatibleTextRendering = True
        '
        'LinkPanel
        '
        Me.LinkPanel.AutoScroll = True
        Me.LinkPanel.Controls.Add(Me.StockLink)
        Me.LinkPanel.Controls.Add(Me.PlanLink)
        Me.LinkPanel.Controls.Add(Me.TermsLink)
        Me.LinkPanel.Controls.Add(Me.LocationsLink)
        Me.LinkPanel.Controls.Add(Me.ReviewsLink)
        Me.LinkPanel.Controls.Add(Me.DepartmentLink)
        Me.LinkPanel.Controls.Add(Me.DocumentsLink)
        Me.LinkPanel.Controls.Add(Me.FamilyLeaveLink)
        Me.LinkPanel.Controls.Add(Me.lnkEmployees)
        Me.LinkPanel.Controls.Add(Me.AccrualsLink)
        Me.LinkPanel.Controls.Add(Me.lnkApplicants)
        Me.LinkPanel.Controls.Add(Me.CompensationLink)
        Me.LinkPanel.Controls.Add(Me.BonusLink)
        Me.LinkPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LinkPanel.Location = New System.Drawing.Point(0, 20)
        Me.LinkPanel.Name = "Panel1"
        Me.LinkPanel.Size = New System.Drawing.Size(195, 419)
        Me.LinkPanel.TabIndex = 0
        '
        'CaptionBar
        '
        Me.CaptionBar.Dock = System.Windows.Forms.DockStyle.Top
        Me.CaptionBar.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold)
        Me.CaptionBar.Location = New System.Drawing.Point(0, 0)
        Me.CaptionBar.Name = "XpCaption1"
        Me.CaptionBar.Size = New System.Drawing.Size(195, 20)
        Me.CaptionBar.TabIndex = 5
        Me.CaptionBar.Text = "Employee"
        '
        'HrLinksControl
        '
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.LinkPanel)
        Me.Controls.Add(Me.CaptionBar)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "HrLinksControl"
        Me.Size = New System.Drawing.Size(195, 439)
        Me.LinkPanel.ResumeLayout(False)
        Me.LinkPanel.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Icons As System.Windows.Forms.ImageList
    Friend WithEvents AccrualsLink As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkApplicants As System.Windows.Forms.LinkLabel
    Friend WithEvents BonusLink As System.Windows.Forms.LinkLabel
    Friend WithEvents CompensationLink As System.Windows.Forms.LinkLabel
    Friend WithEvents Tips As System.Windows.Forms.ToolTip
    Friend WithEvents CaptionBar As CaptionControl
    Friend WithEvents LinkPanel As System.Windows.Forms.Panel
    Friend WithEvents StockLink As System.Windows.Forms.LinkLabel
    Friend WithEvents PlanLink As System.Windows.Forms.LinkLabel
    Friend WithEvents TermsLink As System.Windows.Forms.LinkLabel
    Friend WithEvents LocationsLink As System.Windows.Forms.LinkLabel
    Friend WithEvents ReviewsLink As System.Windows.Forms.LinkLabel
    Friend WithEvents DepartmentLink As System.Windows.Forms.LinkLabel
    Friend WithEvents DocumentsLink As System.Windows.Forms.LinkLabel
    Friend WithEvents FamilyLeaveLink As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkEmployees As System.Windows.Forms.LinkLabel

End Class
