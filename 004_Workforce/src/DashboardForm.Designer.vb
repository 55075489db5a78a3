<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DashboardForm
  Inherits Framework.Gui.MDIControl

  'UserControl overrides dispose to clean up the component list.
  <System.Diagnostics.DebuggerNonUserCode()> _
  Protected Overrides Sub Dispose(ByVal disposing As Boolean)
    Try
      If disposing AndAlso components IsNot Nothing Then
        components.Dispose()
      End If
    Finally
      MyBase.Dispose(disposing)
    End Try
  End Sub

  'Required by the Windows Form Designer
  Private components As System.ComponentModel.IContainer

  'NOTE: The following procedure is required by the Windows Form Designer
  'It can be modified using the Windows Form Designer.  
  'Do not modify it using the code editor.
  <System.Diagnostics.DebuggerStepThrough()> _
  Private Sub InitializeComponent()
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DashboardForm))
    Me.XpTaskBox1 = New Common.ThemedControls.XPTaskBox()
    Me.Label1 = New System.Windows.Forms.Label()
    Me.lnkPositions = New System.Windows.Forms.LinkLabel()
    Me.lnkDepartments = New System.Windows.Forms.LinkLabel()
    Me.lnkApplicants = New System.Windows.Forms.LinkLabel()
    Me.lnkEmployees = New System.Windows.Forms.LinkLabel()
    Me.XpTaskBox3 = New Common.ThemedControls.XPTaskBox()
    Me.lnkRptSalary = New System.Windows.Forms.LinkLabel()
    Me.lnkRptEmployee = New System.Windows.Forms.LinkLabel()
    Me.lnkRptApplicant = New System.Windows.Forms.LinkLabel()
    Me.labDate = New System.Windows.Forms.Label()
    Me.Label2 = New System.Windows.Forms.Label()
    Me.XpTaskBox2 = New Common.ThemedControls.XPTaskBox()
    Me.CategoryChart1 = New ChartControl()
    Me.XpTaskBox1.SuspendLayout()
    Me.XpTaskBox3.SuspendLayout()
    Me.XpTaskBox2.SuspendLayout()
    Me.SuspendLayout()
    '
    'XpTaskBox1
    '
    Me.XpTaskBox1.BackColor = System.Drawing.Color.Transparent
    Me.XpTaskBox1.Controls.Add(Me.Label1)
    Me.XpTaskBox1.Controls.Add(Me.lnkPositions)
    Me.XpTaskBox1.Controls.Add(Me.lnkDepartments)
    Me.XpTaskBox1.Controls.Add(Me.lnkApplicants)
    Me.XpTaskBox1.Controls.Add(Me.lnkEmployees)
    Me.XpTaskBox1.HeaderText = "Data Entry"
    Me.XpTaskBox1.Icon = CType(resources.GetObject("XpTaskBox1.Icon"), System.Drawing.Icon)
    Me.XpTaskBox1.Location = New System.Drawing.Point(28, 46)
    Me.XpTaskBox1.Name = "XpTaskBox1"
    Me.XpTaskBox1.Padding = New System.Windows.Forms.Padding(4, 44, 4, 4)
    Me.XpTaskBox1.Size = New System.Drawing.Size(255, 428)
    Me.XpTaskBox1.TabIndex = 2
    Me.XpTaskBox1.ThemeFormat.BodyColor = System.Drawing.Color.FromArgb(CType(CType(197, Byte), Integer), CType(CType(210, Byte), Integer), CType(CType(240, Byte), Integer))
    Me.XpTaskBox1.ThemeFormat.BodyFont = New System.Drawing.Font("Tahoma", 8.0!)
    Me.XpTaskBox1.ThemeFormat.BodyTextColor = System.Drawing.Color.FromArgb(CType(CType(33, Byte), Integer), CType(CType(93, Byte), Integer), CType(CType(198, Byte), Integer))
    Me.XpTaskBox1.ThemeFormat.BorderColor = System.Drawing.Color.White
    Me.XpTaskBox1.ThemeFormat.ChevronDown = CType(resources.GetObject("XpTaskBox1.ThemeFormat.ChevronDown"), System.Drawing.Bitmap)
    Me.XpTaskBox1.ThemeFormat.ChevronDownHighlight = CType(resources.GetObject("XpTaskBox1.ThemeFormat.ChevronDownHighlight"), System.Drawing.Bitmap)
    Me.XpTaskBox1.ThemeFormat.ChevronUp = CType(resources.GetObject("XpTaskBox1.ThemeFormat.ChevronUp"), System.Drawing.Bitmap)
    Me.XpTaskBox1.ThemeFormat.ChevronUpHighlight = CType(resources.GetObject("XpTaskBox1.ThemeFormat.ChevronUpHighlight"), System.Drawing.Bitmap)
    Me.XpTaskBox1.ThemeFormat.HeaderFont = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
    Me.XpTaskBox1.ThemeFormat.HeaderTextColor = System.Drawing.Color.FromArgb(CType(CType(33, Byte), Integer), CType(CType(93, Byte), Integer), CType(CType(198, Byte), Integer))
    Me.XpTaskBox1.ThemeFormat.HeaderTextHighlightColor = System.Drawing.Color.FromArgb(CType(CType(66, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(255, Byte), Integer))
    Me.XpTaskBox1.ThemeFormat.LeftHeaderColor = System.Drawing.Color.White
    Me.XpTaskBox1.ThemeFormat.RightHeaderColor = System.Drawing.Color.FromArgb(CType(CType(197, Byte), Integer), CType(CType(210, Byte), Integer), CType(CType(240, Byte), Integer))
    '
    'Label1
    '
    Me.Label1.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label1.Image = CType(resources.GetObject("Label1.Image"), System.Drawing.Image)
    Me.Label1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
    Me.Label1.Location = New System.Drawing.Point(25, 60)
    Me.Label1.Name = "Label1"
    Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.Label1.Size = New System.Drawing.Size(168, 35)
    Me.Label1.TabIndex = 6
    Me.Label1.Text = "Click the following link(s) to proceed with data entry:"
    Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    '
    'lnkPositions
    '
    Me.lnkPositions.AutoSize = True
    Me.lnkPositions.Location = New System.Drawing.Point(58, 190)
    Me.lnkPositions.Name = "lnkPositions"
    Me.lnkPositions.Size = New System.Drawing.Size(59, 15)
    Me.lnkPositions.TabIndex = 5
    Me.lnkPositions.TabStop = True
    Me.lnkPositions.Text = "Job Position"
    '
    'lnkDepartments
    '
    Me.lnkDepartments.AutoSize = True
    Me.lnkDepartments.Location = New System.Drawing.Point(58, 162)
    Me.lnkDepartments.Name = "lnkDepartments"
    Me.lnkDepartments.Size = New System.Drawing.Size(79, 15)
    Me.lnkDepartments.TabIndex = 2
    Me.lnkDepartments.TabStop = True
    Me.lnkDepartments.Text = "Division"
    '
    'lnkApplicants
    '
    Me.lnkApplicants.AutoSize = True
    Me.lnkApplicants.Location = New System.Drawing.Point(58, 134)
    Me.lnkApplicants.Name = "lnkApplicants"
    Me.lnkApplicants.Size = New System.Drawing.Size(64, 15)
    Me.lnkApplicants.TabIndex = 1
    Me.lnkApplicants.TabStop = True
    Me.lnkApplicants.Text = "Applicant"
    '
    'lnkEmployees
    '
    Me.lnkEmployees.AutoSize = True
    Me.lnkEmployees.Location = New System.Drawing.Point(58, 106)
    Me.lnkEmployees.Name = "lnkEmployees"
    Me.lnkEmployees.Size = New System.Drawing.Size(69, 15)
    Me.lnkEmployees.TabIndex = 0
    Me.lnkEmployees.TabStop = True
    Me.lnkEmployees.Text = "Employee"
    '
    'XpTaskBox3
    '
    Me.XpTaskBox3.BackColor = System.Drawing.Color.Transparent
    Me.XpTaskBox3.Controls.Add(Me.lnkRptSalary)
    Me.XpTaskBox3.Controls.Add(Me.lnkRptEmployee)
    Me.XpTaskBox3.Controls.Add(Me.lnkRptApplicant)
    Me.XpTaskBox3.HeaderText = "Report Module"
    Me.XpTaskBox3.Icon = CType(resources.GetObject("XpTaskBox3.Icon"), System.Drawing.Icon)
    Me.XpTaskBox3.Location = New System.Drawing.Point(314, 324)
    Me.XpTaskBox3.Name = "XpTaskBox3"
    Me.XpTaskBox3.Padding = New System.Windows.Forms.Padding(4, 44, 4, 4)
    Me.XpTaskBox3.Size = New System.Drawing.Size(379, 150)
    Me.XpTaskBox3.TabIndex = 4
    Me.XpTaskBox3.ThemeFormat.BodyColor = System.Drawing.Color.FromArgb(CType(CType(197, Byte), Integer), CType(CType(210, Byte), Integer), CType(CType(240, Byte), Integer))
    Me.XpTaskBox3.ThemeFormat.BodyFont = New System.Drawing.Font("Tahoma", 8.0!)
    Me.XpTaskBox3.ThemeFormat.BodyTextColor = System.Drawing.Color.FromArgb(CType(CType(33, Byte), Integer), CType(CType(93, Byte), Integer), CType(CType(198, Byte), Integer))
    Me.XpTaskBox3.ThemeFormat.BorderColor = System.Drawing.Color.White
    Me.XpTaskBox3.ThemeFormat.ChevronDown = CType(resources.GetObject("XpTaskBox3.ThemeFormat.ChevronDown"), System.Drawing.Bitmap)
    Me.XpTaskBox3.ThemeFormat.ChevronDownHighlight = CType(resources.GetObject("XpTaskBox3.ThemeFormat.ChevronDownHighlight"), System.Drawing.Bitmap)
    Me.XpTaskBox3.ThemeFormat.ChevronUp = CType(resources.GetObject("XpTaskBox3.ThemeFormat.ChevronUp"), System.Drawing.Bitmap)
    Me.XpTaskBox3.ThemeFormat.ChevronUpHighlight = CType(resources.GetObject("XpTaskBox3.ThemeFormat.ChevronUpHighlight"), System.Drawing.Bitmap)
    Me.XpTaskBox3.ThemeFormat.HeaderFont = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
    Me.XpTaskBox3.ThemeFormat.HeaderTextColor = System.Drawing.Color.FromArgb(CType(CType(33, Byte), Integer), CType(CType(93, Byte), Integer), CType(CType(198, Byte), Integer))
    Me.XpTaskBox3.ThemeFormat.HeaderTextHighlightColor = System.Drawing.Color.FromArgb(CType(CType(66, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(255, Byte), Integer))
    Me.XpTaskBox3.ThemeFormat.LeftHeaderColor = System.Drawing.Color.White
    Me.XpTaskBox3.ThemeFormat.RightHeaderColor = System.Drawing.Color.FromArgb(CType(CType(197, Byte), Integer), CType(CType(210, Byte), Integer), CType(CType(240, Byte), Integer))
    '
    'lnkRptSalary
    '
    Me.lnkRptSalary.AutoSize = True
    Me.lnkRptSalary.Location = New System.Drawing.Point(39, 114)
    Me.lnkRptSalary.Name = "lnkRptSalary"
    Me.lnkRptSalary.Size = New System.Drawing.Size(187, 15)
    Me.lnkRptSalary.TabIndex = 5
    Me.lnkRptSalary.TabStop = True
    Me.lnkRptSalary.Text = "Individual Position/Salary Grade"
    '
    'lnkRptEmployee
    '
    Me.lnkRptEmployee.AutoSize = True
    Me.lnkRptEmployee.Location = New System.Drawing.Point(39, 85)
    Me.lnkRptEmployee.Name = "lnkRptEmployee"
    Me.lnkRptEmployee.Size = New System.Drawing.Size(102, 15)
    Me.lnkRptEmployee.TabIndex = 3
    Me.lnkRptEmployee.TabStop = True
    Me.lnkRptEmployee.Text = "Employees' List"
    '
    'lnkRptApplicant
    '
    Me.lnkRptApplicant.AutoSize = True
    Me.lnkRptApplicant.Location = New System.Drawing.Point(39, 56)
    Me.lnkRptApplicant.Name = "lnkRptApplicant"
    Me.lnkRptApplicant.Size = New System.Drawing.Size(97, 15)
    Me.lnkRptApplicant.TabIndex = 4
    Me.lnkRptApplicant.TabStop = True
    Me.lnkRptApplicant.Text = "Applicant Report"
    '
    'labDate
    '
    Me.labDate.AutoSize = True
    Me.labDate.Font = New System.Drawing.Font("Verdana", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.labDate.Location = New System.Drawing.Point(28, 11)
    Me.labDate.Name = "labDate"
    Me.labDate.Size = New System.Drawing.Size(212, 22)
    Me.labDate.TabIndex = 5
    Me.labDate.Text = "Today's that was..."
    '
    'Label2
    '
    Me.Label2.AutoSize = True
    Me.Label2.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold)
    Me.Label2.Location = New System.Drawing.Point(114, 52)
    Me.Label2.Name = "Label2"
    Me.Label2.Size = New System.Drawing.Size(161, 18)
    Me.Label2.TabIndex = 1
    Me.Label2.Text = "Dashboard Area"
    '
    'XpTaskBox2
    '
    Me.XpTaskBox2.BackColor = System.Drawing.Color.Transparent
    Me.XpTaskBox2.Controls.Add(Me.CategoryChart1)
    Me.XpTaskBox2.Controls.Add(Me.Label2)
    Me.XpTaskBox2.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.XpTaskBox2.HeaderText = "Total Applicants Accrued (Current Year)"
    Me.XpTaskBox2.Icon = CType(resources.GetObject("XpTaskBox2.Icon"), System.Drawing.Icon)
    Me.XpTaskBox2.Location = New System.Drawing.Point(314, 46)
    Me.XpTaskBox2.Name = "XpTaskBox2"
    Me.XpTaskBox2.Padding = New System.Windows.Forms.Padding(4, 44, 4, 4)
    Me.XpTaskBox2.Size = New System.Drawing.Size(379, 272)
    Me.XpTaskBox2.TabIndex = 3
    Me.XpTaskBox2.ThemeFormat.BodyColor = System.Drawing.Color.FromArgb(CType(CType(197, Byte), Integer), CType(CType(210, Byte), Integer), CType(CType(240, Byte), Integer))
    Me.XpTaskBox2.ThemeFormat.BodyFont = New System.Drawing.Font("Tahoma", 8.0!)
    Me.XpTaskBox2.ThemeFormat.BodyTextColor = System.Drawing.Color.FromArgb(CType(CType(33, Byte), Integer), CType(CType(93, Byte), Integer), CType(CType(198, Byte), Integer))
    Me.XpTaskBox2.ThemeFormat.BorderColor = System.Drawing.Color.White
    Me.XpTaskBox2.ThemeFormat.ChevronDown = CType(resources.GetObject("XpTaskBox2.ThemeFormat.ChevronDown"), System.Drawing.Bitmap)
    Me.XpTaskBox2.ThemeFormat.ChevronDownHighlight = CType(resources.GetObject("XpTaskBox2.ThemeFormat.ChevronDownHighlight"), System.Drawing.Bitmap)
    Me.XpTaskBox2.ThemeFormat.ChevronUp = CType(resources.GetObject("XpTaskBox2.ThemeFormat.ChevronUp"), System.Drawing.Bitmap)
    Me.XpTaskBox2.ThemeFormat.ChevronUpHighlight = CType(resources.GetObject("XpTaskBox2.ThemeFormat.ChevronUpHighlight"), System.Drawing.Bitmap)
    Me.XpTaskBox2.ThemeFormat.HeaderFont = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
    Me.XpTaskBox2.ThemeFormat.HeaderTextColor = System.Drawing.Color.FromArgb(CType(CType(33, Byte), Integer), CType(CType(93, Byte), Integer), CType(CType(198, Byte), Integer))
    Me.XpTaskBox2.ThemeFormat.HeaderTextHighlightColor = System.Drawing.Color.FromArgb(CType(CType(66, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(255, Byte), Integer))
    Me.XpTaskBox2.ThemeFormat.LeftHeaderColor = System.Drawing.Color.White
    Me.XpTaskBox2.ThemeFormat.RightHeaderColor = System.Drawing.Color.FromArgb(CType(CType(197, Byte), Integer), CType(CType(210, Byte), Integer), CType(CType(240, Byte), Integer))
    '
    'CategoryChart1
    '
    Me.CategoryChart1.Categories = Nothing
    Me.CategoryChart1.Font = New System.Drawing.Font("Verdana", 9.0!)
    Me.CategoryChart1.Location = New System.Drawing.Point(39, 85)
    Me.CategoryChart1.Name = "CategoryChart1"
    Me.CategoryChart1.Size = New System.Drawing.Size(307, 150)
    Me.CategoryChart1.TabIndex = 2
    '
    'DashboardForm
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.Controls.Add(Me.labDate)
    Me.Controls.Add(Me.XpTaskBox3)
    Me.Controls.Add(Me.XpTaskBox2)
    Me.Controls.Add(Me.XpTaskBox1)
    Me.Font = New System.Drawing.Font("Verdana", 9.0!)
    Me.Name = "CtrlDashboard"
    Me.RightToLeft = System.Windows.Forms.RightToLeft.Yes
    Me.Size = New System.Drawing.Size(833, 533)
    Me.XpTaskBox1.ResumeLayout(False)
    Me.XpTaskBox1.PerformLayout()
    Me.XpTaskBox3.ResumeLayout(False)
    Me.XpTaskBox3.PerformLayout()
    Me.XpTaskBox2.ResumeLayout(False)
    Me.XpTaskBox2.PerformLayout()
    Me.ResumeLayout(False)
    Me.PerformLayout()

  End Sub
  Friend WithEvents XpTaskBox1 As Common.ThemedControls.XPTaskBox
  Friend WithEvents XpTaskBox3 As Common.ThemedControls.XPTaskBox
  Friend WithEvents lnkEmployees As System.Windows.Forms.LinkLabel
  Friend WithEvents lnkPositions As System.Windows.Forms.LinkLabel
  Friend WithEvents lnkDepartments As System.Windows.Forms.LinkLabel
  Friend WithEvents lnkApplicants As System.Windows.Forms.LinkLabel
  Friend WithEvents lnkRptEmployee As System.Windows.Forms.LinkLabel
  Friend WithEvents lnkRptApplicant As System.Windows.Forms.LinkLabel
  Friend WithEvents Label1 As System.Windows.Forms.Label
  Friend WithEvents lnkRptSalary As System.Windows.Forms.LinkLabel
  Friend WithEvents labDate As System.Windows.Forms.Label
  Friend WithEvents Label2 As System.Windows.Forms.Label
  Friend WithEvents XpTaskBox2 As Common.ThemedControls.XPTaskBox
  Friend WithEvents CategoryChart1 As ChartControl

End Class
