<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EmployeeEditForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso Not (components Is Nothing) Then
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(EmployeeEditForm))
        Me.Label1 = New System.Windows.Forms.Label
        Me.btnSave = New System.Windows.Forms.Button
        Me.Label4 = New System.Windows.Forms.Label
        Me.cboPosition = New System.Windows.Forms.ComboBox
        Me.cboSuper = New System.Windows.Forms.ComboBox
        Me.cboLocation = New System.Windows.Forms.ComboBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label62 = New System.Windows.Forms.Label
        Me.numSalary = New System.Windows.Forms.NumericUpDown
        Me.numDifference = New System.Windows.Forms.NumericUpDown
        Me.Label66 = New System.Windows.Forms.Label
        Me.numHourlyRate = New System.Windows.Forms.NumericUpDown
        Me.rbSalary = New System.Windows.Forms.RadioButton
        Me.rbHourly = New System.Windows.Forms.RadioButton
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.numSignOn = New System.Windows.Forms.NumericUpDown
        Me.chkSignOn = New System.Windows.Forms.CheckBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.numYear3 = New System.Windows.Forms.NumericUpDown
        Me.updMonth3 = New System.Windows.Forms.DomainUpDown
        Me.numYear2 = New System.Windows.Forms.NumericUpDown
        Me.updMonth2 = New System.Windows.Forms.DomainUpDown
        Me.numYear1 = New System.Windows.Forms.NumericUpDown
        Me.updMonth1 = New System.Windows.Forms.DomainUpDown
        Me.TabPage4 = New System.Windows.Forms.TabPage
        Me.numVacation = New System.Windows.Forms.NumericUpDown
        Me.numHoliday = New System.Windows.Forms.NumericUpDown
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.TabPage5 = New System.Windows.Forms.TabPage
        Me.chkIncentive = New System.Windows.Forms.CheckBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.numBonus = New System.Windows.Forms.NumericUpDown
        Me.Label3 = New System.Windows.Forms.Label
        Me.numYearEligible = New System.Windows.Forms.NumericUpDown
        Me.DialogHeader1 = New CaptionPanel
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.numSalary, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numDifference, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numHourlyRate, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage3.SuspendLayout()
        CType(Me.numSignOn, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.numYear3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numYear2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numYear1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage4.SuspendLayout()
        CType(Me.numVacation, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numHoliday, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage5.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.numBonus, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numYearEligible, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(55, 27)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(56, 15)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Reports to"
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(428, 345)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(75, 23)
        Me.btnSave.TabIndex = 21
        Me.btnSave.Text = "Save &Draft"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(37, 62)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(74, 15)
        Me.Label4.TabIndex = 23
        Me.Label4.Text = "Recruited By"
        '
        'cboPosition
        '
        Me.cboPosition.FormattingEnabled = True
        Me.cboPosition.Location = New System.Drawing.Point(117, 24)
        Me.cboPosition.Name = "cboPosition"
        Me.cboPosition.Size = New System.Drawing.Size(275, 23)
        Me.cboPosition.TabIndex = 27
        '
        'cboSuper
        '
        Me.cboSuper.FormattingEnabled = True
        Me.cboSuper.Location = New System.Drawing.Point(117, 59)
        Me.cboSuper.Name = "cboSuper"
        Me.cboSuper.Size = New System.Drawing.Size(275, 23)
        Me.cboSuper.TabIndex = 28
        '
        'cboLocation
        '
        Me.cboLocation.FormattingEnabled = True
        Me.cboLocation.Location = New System.Drawing.Point(117, 94)
        Me.cboLocation.Name = "cboLocation"
        Me.cboLocation.Size = New System.Drawing.Size(275, 23)
        Me.cboLocation.TabIndex = 30
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(52, 97)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(59, 15)
        Me.Label5.TabIndex = 29
        Me.Label5.Text = "Dept/Area"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.TabControl1.Location = New System.Drawing.Point(0, 60)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(515, 262)
        Me.TabControl1.TabIndex = 31
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Controls.Add(Me.cboLocation)
        Me.TabPage1.Controls.Add(Me.Label5)
        Me.TabPage1.Controls.Add(Me.cboSuper)
        Me.TabPage1.Controls.Add(Me.cboPosition)
        Me.TabPage1.Controls.Add(Me.Label4)
        Me.TabPage1.Location = New System.Drawing.Point(4, 24)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(507, 234)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Reporting Lines"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.GroupBox1)
        Me.TabPage2.Location = New System.Drawing.Point(4, 24)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(507, 234)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Employment Cost"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label62)
        Me.GroupBox1.Controls.Add(Me.numSalary)
        Me.GroupBox1.Controls.Add(Me.numDifference)
        Me.GroupBox1.Controls.Add(Me.Label66)
        Me.GroupBox1.Controls.Add(Me.numHourlyRate)
        Me.GroupBox1.Controls.Add(Me.rbSalary)
        Me.GroupBox1.Controls.Add(Me.rbHourly)
        Me.GroupBox1.Location = New System.Drawing.Point(41, 21)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(287, 111)
        Me.GroupBox1.TabIndex = 46
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "What is the level of employment cost?"
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.Location = New System.Drawing.Point(225, 79)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(45, 15)
        Me.Label62.TabIndex = 28
        Me.Label62.Text = "Bonus"
        '
        'numSalary
        '
        Me.numSalary.DecimalPlaces = 2
        Me.numSalary.Increment = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.numSalary.Location = New System.Drawing.Point(95, 75)
        Me.numSalary.Maximum = New Decimal(New Integer() {1569325055, 23283064, 0, 0})
        Me.numSalary.Name = "numSalary"
        Me.numSalary.Size = New System.Drawing.Size(125, 21)
        Me.numSalary.TabIndex = 27
        Me.numSalary.ThousandsSeparator = True
        Me.numSalary.Value = New Decimal(New Integer() {25000, 0, 0, 0})
        '
        'numDifference
        '
        Me.numDifference.DecimalPlaces = 2
        Me.numDifference.Enabled = False
        Me.numDifference.Increment = New Decimal(New Integer() {10, 0, 0, 131072})
        Me.numDifference.Location = New System.Drawing.Point(184, 34)
        Me.numDifference.Name = "numDifference"
        Me.numDifference.Size = New System.Drawing.Size(79, 21)
        Me.numDifference.TabIndex = 3
        Me.numDifference.Value = New Decimal(New Integer() {5, 0, 0, 65536})
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.Location = New System.Drawing.Point(170, 14)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(70, 15)
        Me.Label66.TabIndex = 2
        Me.Label66.Text = "Sign-On Bonus"
        '
        'numHourlyRate
        '
        Me.numHourlyRate.DecimalPlaces = 2
        Me.numHourlyRate.Enabled = False
        Me.numHourlyRate.Location = New System.Drawing.Point(95, 34)
        Me.numHourlyRate.Name = "numHourlyRate"
        Me.numHourlyRate.Size = New System.Drawing.Size(72, 21)
        Me.numHourlyRate.TabIndex = 1
        Me.numHourlyRate.Value = New Decimal(New Integer() {975, 0, 0, 131072})
        '
        'rbSalary
        '
        Me.rbSalary.AutoSize = True
        Me.rbSalary.Checked = True
        Me.rbSalary.Location = New System.Drawing.Point(17, 75)
        Me.rbSalary.Name = "rbSalary"
        Me.rbSalary.Size = New System.Drawing.Size(72, 19)
        Me.rbSalary.TabIndex = 1
        Me.rbSalary.TabStop = True
        Me.rbSalary.Text = "Annually"
        Me.rbSalary.UseVisualStyleBackColor = True
        '
        'rbHourly
        '
        Me.rbHourly.AutoSize = True
        Me.rbHourly.Location = New System.Drawing.Point(17, 34)
        Me.rbHourly.Name = "rbHourly"
        Me.rbHourly.Size = New System.Drawing.Size(62, 19)
        Me.rbHourly.TabIndex = 0
        Me.rbHourly.Text = "Hourly"
        Me.rbHourly.UseVisualStyleBackColor = True
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.numSignOn)
        Me.TabPage3.Controls.Add(Me.chkSignOn)
        Me.TabPage3.Controls.Add(Me.GroupBox2)
        Me.TabPage3.Location = New System.Drawing.Point(4, 24)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(507, 234)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Duration"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'numSignOn
        '
        Me.numSignOn.DecimalPlaces = 2
        Me.numSignOn.Enabled = False
        Me.numSignOn.Increment = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.numSignOn.Location = New System.Drawing.Point(147, 14)
        Me.numSignOn.Maximum = New Decimal(New Integer() {1569325055, 23283064, 0, 0})
        Me.numSignOn.Name = "numSignOn"
        Me.numSignOn.Size = New System.Drawing.Size(125, 21)
        Me.numSignOn.TabIndex = 35
        Me.numSignOn.ThousandsSeparator = True
        Me.numSignOn.Value = New Decimal(New Integer() {25000, 0, 0, 0})
        '
        'chkSignOn
        '
        Me.chkSignOn.AutoSize = True
        Me.chkSignOn.Location = New System.Drawing.Point(35, 16)
        Me.chkSignOn.Name = "chkSignOn"
        Me.chkSignOn.Size = New System.Drawing.Size(108, 19)
        Me.chkSignOn.TabIndex = 34
        Me.chkSignOn.Text = "Vacation Balance"
        Me.chkSignOn.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.numYear3)
        Me.GroupBox2.Controls.Add(Me.updMonth3)
        Me.GroupBox2.Controls.Add(Me.numYear2)
        Me.GroupBox2.Controls.Add(Me.updMonth2)
        Me.GroupBox2.Controls.Add(Me.numYear1)
        Me.GroupBox2.Controls.Add(Me.updMonth1)
        Me.GroupBox2.Location = New System.Drawing.Point(33, 52)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(311, 115)
        Me.GroupBox2.TabIndex = 33
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "When do you want to start work?"
        '
        'numYear3
        '
        Me.numYear3.Location = New System.Drawing.Point(171, 83)
        Me.numYear3.Maximum = New Decimal(New Integer() {3000, 0, 0, 0})
        Me.numYear3.Minimum = New Decimal(New Integer() {2006, 0, 0, 0})
        Me.numYear3.Name = "numYear3"
        Me.numYear3.Size = New System.Drawing.Size(120, 21)
        Me.numYear3.TabIndex = 39
        Me.numYear3.Value = New Decimal(New Integer() {2006, 0, 0, 0})
        '
        'updMonth3
        '
        Me.updMonth3.Items.Add("January")
        Me.updMonth3.Items.Add("February")
        Me.updMonth3.Items.Add("March")
        Me.updMonth3.Items.Add("April")
        Me.updMonth3.Items.Add("May")
        Me.updMonth3.Items.Add("June")
        Me.updMonth3.Items.Add("July")
        Me.updMonth3.Items.Add("August")
        Me.updMonth3.Items.Add("September")
        Me.updMonth3.Items.Add("October")
        Me.updMonth3.Items.Add("November")
        Me.updMonth3.Items.Add("December")
        Me.updMonth3.Location = New System.Drawing.Point(22, 83)
        Me.updMonth3.Name = "updMonth3"
        Me.updMonth3.Size = New System.Drawing.Size(143, 21)
        Me.updMonth3.TabIndex = 38
        Me.updMonth3.Text = "March"
        '
        'numYear2
        '
        Me.numYear2.Location = New System.Drawing.Point(171, 56)
        Me.numYear2.Maximum = New Decimal(New Integer() {3000, 0, 0, 0})
        Me.numYear2.Minimum = New Decimal(New Integer() {2006, 0, 0, 0})
        Me.numYear2.Name = "numYear2"
        Me.numYear2.Size = New System.Drawing.Size(120, 21)
        Me.numYear2.TabIndex = 37
        Me.numYear2.Value = New Decimal(New Integer() {2006, 0, 0, 0})
        '
        'updMonth2
        '
        Me.updMonth2.Items.Add("January")
        Me.updMonth2.Items.Add("February")
        Me.updMonth2.Items.Add("March")
        Me.updMonth2.Items.Add("April")
        Me.updMonth2.Items.Add("May")
        Me.updMonth2.Items.Add("June")
        Me.updMonth2.Items.Add("July")
        Me.updMonth2.Items.Add("August")
        Me.updMonth2.Items.Add("September")
        Me.updMonth2.Items.Add("October")
        Me.updMonth2.Items.Add("November")
        Me.updMonth2.Items.Add("December")
        Me.updMonth2.Location = New System.Drawing.Point(22, 56)
        Me.updMonth2.Name = "updMonth2"
        Me.updMonth2.Size = New System.Drawing.Size(143, 21)
        Me.updMonth2.TabIndex = 36
        Me.updMonth2.Text = "February"
        '
        'numYear1
        '
        Me.numYear1.Location = New System.Drawing.Point(171, 29)
        Me.numYear1.Maximum = New Decimal(New Integer() {3000, 0, 0, 0})
        Me.numYear1.Minimum = New Decimal(New Integer() {2006, 0, 0, 0})
        Me.numYear1.Name = "numYear1"
        Me.numYear1.Size = New System.Drawing.Size(120, 21)
        Me.numYear1.TabIndex = 35
        Me.numYear1.Value = New Decimal(New Integer() {2006, 0, 0, 0})
        '
        'updMonth1
        '
        Me.updMonth1.Items.Add("January")
        Me.updMonth1.Items.Add("February")
        Me.updMonth1.Items.Add("March")
        Me.updMonth1.Items.Add("April")
        Me.updMonth1.Items.Add("May")
        Me.updMonth1.Items.Add("June")
        Me.updMonth1.Items.Add("July")
        Me.updMonth1.Items.Add("August")
        Me.updMonth1.Items.Add("September")
        Me.updMonth1.Items.Add("October")
        Me.updMonth1.Items.Add("November")
        Me.updMonth1.Items.Add("December")
        Me.updMonth1.Location = New System.Drawing.Point(22, 29)
        Me.updMonth1.Name = "updMonth1"
        Me.updMonth1.Size = New System.Drawing.Size(143, 21)
        Me.updMonth1.TabIndex = 0
        Me.updMonth1.Text = "January"
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.numVacation)
        Me.TabPage4.Controls.Add(Me.numHoliday)
        Me.TabPage4.Controls.Add(Me.Label8)
        Me.TabPage4.Controls.Add(Me.Label7)
        Me.TabPage4.Location = New System.Drawing.Point(4, 24)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(507, 234)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Salary"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'numVacation
        '
        Me.numVacation.Location = New System.Drawing.Point(21, 28)
        Me.numVacation.Maximum = New Decimal(New Integer() {99999, 0, 0, 0})
        Me.numVacation.Name = "numVacation"
        Me.numVacation.Size = New System.Drawing.Size(63, 21)
        Me.numVacation.TabIndex = 5
        Me.numVacation.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'numHoliday
        '
        Me.numHoliday.Location = New System.Drawing.Point(21, 55)
        Me.numHoliday.Maximum = New Decimal(New Integer() {99999, 0, 0, 0})
        Me.numHoliday.Name = "numHoliday"
        Me.numHoliday.Size = New System.Drawing.Size(63, 21)
        Me.numHoliday.TabIndex = 4
        Me.numHoliday.Value = New Decimal(New Integer() {9, 0, 0, 0})
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(90, 57)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(82, 15)
        Me.Label8.TabIndex = 3
        Me.Label8.Text = "VAT from (Year)"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(90, 30)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(123, 15)
        Me.Label7.TabIndex = 1
        Me.Label7.Text = "Annual Salary amount:"
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.chkIncentive)
        Me.TabPage5.Controls.Add(Me.Label9)
        Me.TabPage5.Controls.Add(Me.GroupBox3)
        Me.TabPage5.Controls.Add(Me.numYearEligible)
        Me.TabPage5.Location = New System.Drawing.Point(4, 24)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage5.Size = New System.Drawing.Size(507, 234)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "Other Details"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'chkIncentive
        '
        Me.chkIncentive.AutoSize = True
        Me.chkIncentive.Location = New System.Drawing.Point(26, 14)
        Me.chkIncentive.Name = "chkIncentive"
        Me.chkIncentive.Size = New System.Drawing.Size(79, 19)
        Me.chkIncentive.TabIndex = 43
        Me.chkIncentive.Text = "Incentives"
        Me.chkIncentive.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(184, 15)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(57, 15)
        Me.Label9.TabIndex = 42
        Me.Label9.Text = ""
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.numBonus)
        Me.GroupBox3.Controls.Add(Me.Label3)
        Me.GroupBox3.Location = New System.Drawing.Point(26, 50)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(281, 69)
        Me.GroupBox3.TabIndex = 42
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Variance from Company Ave"
        '
        'numBonus
        '
        Me.numBonus.DecimalPlaces = 2
        Me.numBonus.Enabled = False
        Me.numBonus.Increment = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.numBonus.Location = New System.Drawing.Point(123, 26)
        Me.numBonus.Maximum = New Decimal(New Integer() {1569325055, 23283064, 0, 0})
        Me.numBonus.Name = "numBonus"
        Me.numBonus.Size = New System.Drawing.Size(125, 21)
        Me.numBonus.TabIndex = 43
        Me.numBonus.ThousandsSeparator = True
        Me.numBonus.Value = New Decimal(New Integer() {25000, 0, 0, 0})
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(18, 32)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(99, 15)
        Me.Label3.TabIndex = 41
        Me.Label3.Text = "Hourly Rate where"
        '
        'numYearEligible
        '
        Me.numYearEligible.Enabled = False
        Me.numYearEligible.Location = New System.Drawing.Point(112, 13)
        Me.numYearEligible.Maximum = New Decimal(New Integer() {3000, 0, 0, 0})
        Me.numYearEligible.Minimum = New Decimal(New Integer() {2006, 0, 0, 0})
        Me.numYearEligible.Name = "numYearEligible"
        Me.numYearEligible.Size = New System.Drawing.Size(66, 21)
        Me.numYearEligible.TabIndex = 40
        Me.numYearEligible.Value = New Decimal(New Integer() {2006, 0, 0, 0})
        '
        'DialogHeader1
        '
        Me.DialogHeader1.BackColor = System.Drawing.Color.White
        Me.DialogHeader1.CaptionLabelText = "Reporting and Employment Details"
        Me.DialogHeader1.Dock = System.Windows.Forms.DockStyle.Top
        Me.DialogHeader1.FirstLineLabelText = "Please provide the information below to create a requisition"
        Me.DialogHeader1.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DialogHeader1.Location = New System.Drawing.Point(0, 0)
        Me.DialogHeader1.Name = "DialogHeader1"
        Me.DialogHeader1.Padding = New System.Windows.Forms.Padding(0, 7, 0, 0)
        Me.DialogHeader1.Size = New System.Drawing.Size(515, 60)
        Me.DialogHeader1.TabIndex = 22
        '
        'EmployeeEditForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(515, 380)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.DialogHeader1)
        Me.Controls.Add(Me.btnSave)
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "CreateRequisitionPaperDialogForm"
        Me.Text = "Requisition Paper Wizard"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.numSalary, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numDifference, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numHourlyRate, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        CType(Me.numSignOn, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.numYear3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numYear2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numYear1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        CType(Me.numVacation, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numHoliday, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage5.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.numBonus, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numYearEligible, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents DialogHeader1 As CaptionPanel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cboPosition As System.Windows.Forms.ComboBox
    Friend WithEvents cboSuper As System.Windows.Forms.ComboBox
    Friend WithEvents cboLocation As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents chkSignOn As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents numYear1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents updMonth1 As System.Windows.Forms.DomainUpDown
    Friend WithEvents numYear3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents updMonth3 As System.Windows.Forms.DomainUpDown
    Friend WithEvents numYear2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents updMonth2 As System.Windows.Forms.DomainUpDown
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents numYearEligible As System.Windows.Forms.NumericUpDown
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label62 As System.Windows.Forms.Label
    Friend WithEvents numSalary As System.Windows.Forms.NumericUpDown
    Friend WithEvents numDifference As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label66 As System.Windows.Forms.Label
    Friend WithEvents numHourlyRate As System.Windows.Forms.NumericUpDown
    Friend WithEvents rbSalary As System.Windows.Forms.RadioButton
    Friend WithEvents rbHourly As System.Windows.Forms.RadioButton
    Friend WithEvents numVacation As System.Windows.Forms.NumericUpDown
    Friend WithEvents numHoliday As System.Windows.Forms.NumericUpDown
    Friend WithEvents numSignOn As System.Windows.Forms.NumericUpDown
    Friend WithEvents numBonus As System.Windows.Forms.NumericUpDown
    Friend WithEvents chkIncentive As System.Windows.Forms.CheckBox
End Class
