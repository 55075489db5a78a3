<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class HomeMenuForm
    Inherits Framework.Gui.MDIControl

    'Form overrides dispose to clean up the component list.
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(HomeMenuForm))
        Me.ImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.EmployeeLink = New System.Windows.Forms.LinkLabel
        Me.lnkAccrual = New System.Windows.Forms.LinkLabel
        Me.ReviewLink = New System.Windows.Forms.LinkLabel
        Me.lnkTarget = New System.Windows.Forms.LinkLabel
        Me.DocumentLink = New System.Windows.Forms.LinkLabel
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.PlanLink = New System.Windows.Forms.LinkLabel
        Me.PhotoLink = New System.Windows.Forms.LinkLabel
        Me.lnkOption = New System.Windows.Forms.LinkLabel
        Me.EmployeeListLink = New System.Windows.Forms.LinkLabel
        Me.CaptionTop = New CaptionControl
        Me.XpCaption2 = New CaptionControl
        Me.SuspendLayout()
        '
        'ImageList
        '
        Me.ImageList.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.ImageList.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageList.TransparentColor = System.Drawing.Color.Transparent
        '
        'EmployeeLink
        '
        Me.EmployeeLink.AutoSize = True
        Me.EmployeeLink.Image = CType(resources.GetObject("lnkEmployee.Image"), System.Drawing.Image)
        Me.EmployeeLink.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.EmployeeLink.LinkArea = New System.Windows.Forms.LinkArea(5, 12)
        Me.EmployeeLink.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.EmployeeLink.Location = New System.Drawing.Point(20, 34)
        Me.EmployeeLink.MinimumSize = New System.Drawing.Size(115, 16)
        Me.EmployeeLink.Name = "lnkEmployee"
        Me.EmployeeLink.Size = New System.Drawing.Size(115, 18)
        Me.EmployeeLink.TabIndex = 0
        Me.EmployeeLink.TabStop = True
        Me.EmployeeLink.Text = "Employee Profile"
        Me.EmployeeLink.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip.SetToolTip(Me.EmployeeLink, "View Employees Profile")
        Me.EmployeeLink.UseCompatibleTextRendering = True
        '
        'lnkAccrual
        '
        Me.lnkAccrual.AutoSize = True
        Me.lnkAccrual.Image = CType(resources.GetObject("lnkAccrual.Image"), System.Drawing.Image)
        Me.lnkAccrual.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lnkAccrual.LinkArea = New System.Windows.Forms.LinkArea(5, 14)
        Me.lnkAccrual.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnkAccrual.Location = New System.Drawing.Point(20, 62)
        Me.lnkAccrual.MinimumSize = New System.Drawing.Size(115, 16)
        Me.lnkAccrual.Name = "lnkAccrual"
        Me.lnkAccrual.Size = New System.Drawing.Size(115, 18)
        Me.lnkAccrual.TabIndex = 1
        Me.lnkAccrual.TabStop = True
        Me.lnkAccrual.Text = "Employee's Leave"
        Me.lnkAccrual.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip.SetToolTip(Me.lnkAccrual, "Click to view Employees Leave Record")
        Me.lnkAccrual.UseCompatibleTextRendering = True
        '
        'ReviewLink
        '
        Me.ReviewLink.AutoSize = True
        Me.ReviewLink.Image = CType(resources.GetObject("lnkReview.Image"), System.Drawing.Image)
        Me.ReviewLink.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ReviewLink.LinkArea = New System.Windows.Forms.LinkArea(5, 10)
        Me.ReviewLink.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.ReviewLink.Location = New System.Drawing.Point(20, 90)
        Me.ReviewLink.MinimumSize = New System.Drawing.Size(115, 16)
        Me.ReviewLink.Name = "lnkReview"
        Me.ReviewLink.Size = New System.Drawing.Size(115, 18)
        Me.ReviewLink.TabIndex = 2
        Me.ReviewLink.TabStop = True
        Me.ReviewLink.Text = "Work History"
        Me.ReviewLink.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip.SetToolTip(Me.ReviewLink, "Click to view Employee's Previous Work Experience")
        Me.ReviewLink.UseCompatibleTextRendering = True
        '
        'lnkTarget
        '
        Me.lnkTarget.AutoSize = True
        Me.lnkTarget.Image = CType(resources.GetObject("lnkTarget.Image"), System.Drawing.Image)
        Me.lnkTarget.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lnkTarget.LinkArea = New System.Windows.Forms.LinkArea(5, 10)
        Me.lnkTarget.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnkTarget.Location = New System.Drawing.Point(20, 118)
        Me.lnkTarget.MinimumSize = New System.Drawing.Size(115, 16)
        Me.lnkTarget.Name = "lnkTarget"
        Me.lnkTarget.Size = New System.Drawing.Size(115, 18)
        Me.lnkTarget.TabIndex = 3
        Me.lnkTarget.TabStop = True
        Me.lnkTarget.Text = "Employee's KPI"
        Me.lnkTarget.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip.SetToolTip(Me.lnkTarget, "Click to view KPI sheet")
        Me.lnkTarget.UseCompatibleTextRendering = True
        '
        'DocumentLink
        '
        Me.DocumentLink.AutoSize = True
        Me.DocumentLink.Image = CType(resources.GetObject("lnkDocument.Image"), System.Drawing.Image)
        Me.DocumentLink.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.DocumentLink.LinkArea = New System.Windows.Forms.LinkArea(5, 15)
        Me.DocumentLink.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.DocumentLink.Location = New System.Drawing.Point(20, 146)
        Me.DocumentLink.MinimumSize = New System.Drawing.Size(115, 16)
        Me.DocumentLink.Name = "lnkDocument"
        Me.DocumentLink.Size = New System.Drawing.Size(127, 18)
        Me.DocumentLink.TabIndex = 4
        Me.DocumentLink.TabStop = True
        Me.DocumentLink.Text = "Related Documents"
        Me.DocumentLink.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip.SetToolTip(Me.DocumentLink, "Click to view Reviews and Comments about me")
        Me.DocumentLink.UseCompatibleTextRendering = True
        '
        'PlanLink
        '
        Me.PlanLink.AutoSize = True
        Me.PlanLink.Image = CType(resources.GetObject("lnkEmployeeList.Image"), System.Drawing.Image)
        Me.PlanLink.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.PlanLink.LinkArea = New System.Windows.Forms.LinkArea(5, 19)
        Me.PlanLink.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.PlanLink.Location = New System.Drawing.Point(20, 231)
        Me.PlanLink.MinimumSize = New System.Drawing.Size(115, 16)
        Me.PlanLink.Name = "lnkEmployeeList"
        Me.PlanLink.Size = New System.Drawing.Size(143, 18)
        Me.PlanLink.TabIndex = 11
        Me.PlanLink.TabStop = True
        Me.PlanLink.Text = "Search Employee"
        Me.PlanLink.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip.SetToolTip(Me.PlanLink, "Click to view Reviews and Comments about me")
        Me.PlanLink.UseCompatibleTextRendering = True
        '
        'PhotoLink
        '
        Me.PhotoLink.AutoSize = True
        Me.PhotoLink.Image = CType(resources.GetObject("lnkPlan.Image"), System.Drawing.Image)
        Me.PhotoLink.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.PhotoLink.LinkArea = New System.Windows.Forms.LinkArea(5, 10)
        Me.PhotoLink.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.PhotoLink.Location = New System.Drawing.Point(20, 203)
        Me.PhotoLink.MinimumSize = New System.Drawing.Size(115, 16)
        Me.PhotoLink.Name = "lnkPlan"
        Me.PhotoLink.Size = New System.Drawing.Size(115, 18)
        Me.PhotoLink.TabIndex = 10
        Me.PhotoLink.TabStop = True
        Me.PhotoLink.Text = "Personal Plan"
        Me.PhotoLink.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip.SetToolTip(Me.PhotoLink, "Click to view KPI sheet")
        Me.PhotoLink.UseCompatibleTextRendering = True
        '
        'lnkOption
        '
        Me.lnkOption.AutoSize = True
        Me.lnkOption.Image = CType(resources.GetObject("lnkPhoto.Image"), System.Drawing.Image)
        Me.lnkOption.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lnkOption.LinkArea = New System.Windows.Forms.LinkArea(5, 17)
        Me.lnkOption.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnkOption.Location = New System.Drawing.Point(20, 175)
        Me.lnkOption.MinimumSize = New System.Drawing.Size(115, 16)
        Me.lnkOption.Name = "lnkPhoto"
        Me.lnkOption.Size = New System.Drawing.Size(132, 18)
        Me.lnkOption.TabIndex = 9
        Me.lnkOption.TabStop = True
        Me.lnkOption.Text = "Performance Review"
        Me.lnkOption.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip.SetToolTip(Me.lnkOption, "Click to view Employee's Previous Work Experience")
        Me.lnkOption.UseCompatibleTextRendering = True
        '
        'EmployeeListLink
        '
        Me.EmployeeListLink.AutoSize = True
        Me.EmployeeListLink.Image = CType(resources.GetObject("lnkOption.Image"), System.Drawing.Image)
        Me.EmployeeListLink.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.EmployeeListLink.LinkArea = New System.Windows.Forms.LinkArea(5, 9)
        Me.EmployeeListLink.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.EmployeeListLink.Location = New System.Drawing.Point(20, 291)
        Me.EmployeeListLink.MinimumSize = New System.Drawing.Size(115, 16)
        Me.EmployeeListLink.Name = "lnkOption"
        Me.EmployeeListLink.Size = New System.Drawing.Size(115, 18)
        Me.EmployeeListLink.TabIndex = 7
        Me.EmployeeListLink.TabStop = True
        Me.EmployeeListLink.Text = "Options"
        Me.EmployeeListLink.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.EmployeeListLink.UseCompatibleTextRendering = True
        '
        'CaptionTop
        '
        Me.CaptionTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.CaptionTop.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.CaptionTop.Location = New System.Drawing.Point(0, 0)
        Me.CaptionTop.Name = "XpCaption1"
        Me.CaptionTop.Size = New System.Drawing.Size(195, 20)
        Me.CaptionTop.TabIndex = 5
        Me.CaptionTop.Value = "Workflow"
        '
        'XpCaption2
        '
        Me.XpCaption2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.XpCaption2.Location = New System.Drawing.Point(0, 255)
        Me.XpCaption2.Name = "XpCaption2"
        Me.XpCaption2.Size = New System.Drawing.Size(192, 20)
        Me.XpCaption2.TabIndex = 6
        Me.XpCaption2.Value = "Option"
        '
        'HomeMenuForm
        '
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.PlanLink)
        Me.Controls.Add(Me.PhotoLink)
        Me.Controls.Add(Me.lnkOption)
        Me.Controls.Add(Me.EmployeeListLink)
        Me.Controls.Add(Me.XpCaption2)
        Me.Controls.Add(Me.CaptionTop)
        Me.Controls.Add(Me.DocumentLink)
        Me.Controls.Add(Me.lnkTarget)
        Me.Controls.Add(Me.ReviewLink)
        Me.Controls.Add(Me.lnkAccrual)
        Me.Controls.Add(Me.EmployeeLink)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "Shortcut"
        Me.Size = New System.Drawing.Size(195, 439)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ImageList As System.Windows.Forms.ImageList
    Friend WithEvents EmployeeLink As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkAccrual As System.Windows.Forms.LinkLabel
    Friend WithEvents ReviewLink As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkTarget As System.Windows.Forms.LinkLabel
    Friend WithEvents DocumentLink As System.Windows.Forms.LinkLabel
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents CaptionTop As CaptionControl
    Friend WithEvents XpCaption2 As CaptionControl
    Friend WithEvents EmployeeListLink As System.Windows.Forms.LinkLabel
    Friend WithEvents PlanLink As System.Windows.Forms.LinkLabel
    Friend WithEvents PhotoLink As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkOption As System.Windows.Forms.LinkLabel
End Class
