<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PaymentOptionsForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PaymentOptionsForm))
        Me.Label1 = New System.Windows.Forms.Label
        Me.btnSave = New System.Windows.Forms.Button
        Me.MainTabs = New System.Windows.Forms.TabControl
        Me.GeneralTab = New System.Windows.Forms.TabPage
        Me.PaymentUnitLabel = New System.Windows.Forms.Label
        Me.OutplaceCount = New System.Windows.Forms.NumericUpDown
        Me.OutplaceLabel = New System.Windows.Forms.Label
        Me.dtpExpiration = New System.Windows.Forms.DateTimePicker
        Me.ScheduleTab = New System.Windows.Forms.TabPage
        Me.SeveranceCheck = New System.Windows.Forms.CheckBox
        Me.OptionsGroup = New System.Windows.Forms.GroupBox
        Me.TimespanLabel = New System.Windows.Forms.Label
        Me.TimespanCount = New System.Windows.Forms.NumericUpDown
        Me.HeadingLabel = New System.Windows.Forms.Label
        Me.IncrementLabel = New System.Windows.Forms.Label
        Me.PaymentAmount = New System.Windows.Forms.NumericUpDown
        Me.Header = New CaptionPanel
        Me.MainTabs.SuspendLayout()
        Me.GeneralTab.SuspendLayout()
        CType(Me.OutplaceCount, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ScheduleTab.SuspendLayout()
        Me.OptionsGroup.SuspendLayout()
        CType(Me.TimespanCount, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PaymentAmount, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(31, 34)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(100, 15)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Payment Mode"
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(428, 345)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(75, 23)
        Me.btnSave.TabIndex = 21
        Me.btnSave.Text = "OK"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'MainTabs
        '
        Me.MainTabs.Controls.Add(Me.GeneralTab)
        Me.MainTabs.Controls.Add(Me.ScheduleTab)
        Me.MainTabs.Dock = System.Windows.Forms.DockStyle.Top
        Me.MainTabs.Location = New System.Drawing.Point(0, 60)
        Me.MainTabs.Name = "MainTabs"
        Me.MainTabs.SelectedIndex = 0
        Me.MainTabs.Size = New System.Drawing.Size(515, 262)
        Me.MainTabs.TabIndex = 31
        '
        'GeneralTab
        '
        Me.GeneralTab.Controls.Add(Me.PaymentUnitLabel)
        Me.GeneralTab.Controls.Add(Me.OutplaceCount)
        Me.GeneralTab.Controls.Add(Me.OutplaceLabel)
        Me.GeneralTab.Controls.Add(Me.dtpExpiration)
        Me.GeneralTab.Controls.Add(Me.Label1)
        Me.GeneralTab.Location = New System.Drawing.Point(4, 24)
        Me.GeneralTab.Name = "GeneralTab"
        Me.GeneralTab.Padding = New System.Windows.Forms.Padding(3)
        Me.GeneralTab.Size = New System.Drawing.Size(507, 234)
        Me.GeneralTab.TabIndex = 0
        Me.GeneralTab.Text = "OUTPLACEMENT"
        Me.GeneralTab.UseVisualStyleBackColor = True
        '
        'PaymentUnitLabel
        '
        Me.PaymentUnitLabel.AutoSize = True
        Me.PaymentUnitLabel.Location = New System.Drawing.Point(281, 72)
        Me.PaymentUnitLabel.Name = "PaymentUnitLabel"
        Me.PaymentUnitLabel.Size = New System.Drawing.Size(59, 15)
        Me.PaymentUnitLabel.TabIndex = 36
        Me.PaymentUnitLabel.Text = "Payments"
        '
        'OutplaceCount
        '
        Me.OutplaceCount.Location = New System.Drawing.Point(187, 70)
        Me.OutplaceCount.Name = "OutplaceCount"
        Me.OutplaceCount.Size = New System.Drawing.Size(88, 21)
        Me.OutplaceCount.TabIndex = 35
        Me.OutplaceCount.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'OutplaceLabel
        '
        Me.OutplaceLabel.AutoSize = True
        Me.OutplaceLabel.Location = New System.Drawing.Point(31, 72)
        Me.OutplaceLabel.Name = "OutplaceLabel"
        Me.OutplaceLabel.Size = New System.Drawing.Size(150, 15)
        Me.OutplaceLabel.TabIndex = 34
        Me.OutplaceLabel.Text = "Number Of Payments"
        '
        'dtpExpiration
        '
        Me.dtpExpiration.Location = New System.Drawing.Point(148, 31)
        Me.dtpExpiration.Name = "dtpExpiration"
        Me.dtpExpiration.Size = New System.Drawing.Size(270, 21)
        Me.dtpExpiration.TabIndex = 31
        '
        'ScheduleTab
        '
        Me.ScheduleTab.Controls.Add(Me.SeveranceCheck)
        Me.ScheduleTab.Controls.Add(Me.OptionsGroup)
        Me.ScheduleTab.Location = New System.Drawing.Point(4, 24)
        Me.ScheduleTab.Name = "ScheduleTab"
        Me.ScheduleTab.Padding = New System.Windows.Forms.Padding(3)
        Me.ScheduleTab.Size = New System.Drawing.Size(507, 234)
        Me.ScheduleTab.TabIndex = 1
        Me.ScheduleTab.Text = "SEVERANCE"
        Me.ScheduleTab.UseVisualStyleBackColor = True
        '
        'SeveranceCheck
        '
        Me.SeveranceCheck.AutoSize = True
        Me.SeveranceCheck.Location = New System.Drawing.Point(31, 15)
        Me.SeveranceCheck.Name = "SeveranceCheck"
        Me.SeveranceCheck.Size = New System.Drawing.Size(133, 19)
        Me.SeveranceCheck.TabIndex = 47
        Me.SeveranceCheck.Text = "Include Severance"
        Me.SeveranceCheck.UseVisualStyleBackColor = True
        '
        'OptionsGroup
        '
        Me.OptionsGroup.Controls.Add(Me.TimespanLabel)
        Me.OptionsGroup.Controls.Add(Me.TimespanCount)
        Me.OptionsGroup.Controls.Add(Me.HeadingLabel)
        Me.OptionsGroup.Controls.Add(Me.IncrementLabel)
        Me.OptionsGroup.Controls.Add(Me.PaymentAmount)
        Me.OptionsGroup.Location = New System.Drawing.Point(48, 40)
        Me.OptionsGroup.Name = "OptionsGroup"
        Me.OptionsGroup.Size = New System.Drawing.Size(322, 111)
        Me.OptionsGroup.TabIndex = 46
        Me.OptionsGroup.TabStop = False
        Me.OptionsGroup.Text = "Payments"
        '
        'TimespanLabel
        '
        Me.TimespanLabel.AutoSize = True
        Me.TimespanLabel.Location = New System.Drawing.Point(236, 27)
        Me.TimespanLabel.Name = "TimespanLabel"
        Me.TimespanLabel.Size = New System.Drawing.Size(53, 15)
        Me.TimespanLabel.TabIndex = 36
        Me.TimespanLabel.Text = "months"
        '
        'TimespanCount
        '
        Me.TimespanCount.Location = New System.Drawing.Point(142, 25)
        Me.TimespanCount.Name = "TimespanCount"
        Me.TimespanCount.Size = New System.Drawing.Size(88, 21)
        Me.TimespanCount.TabIndex = 35
        Me.TimespanCount.Value = New Decimal(New Integer() {4, 0, 0, 0})
        '
        'HeadingLabel
        '
        Me.HeadingLabel.AutoSize = True
        Me.HeadingLabel.Location = New System.Drawing.Point(15, 27)
        Me.HeadingLabel.Name = "HeadingLabel"
        Me.HeadingLabel.Size = New System.Drawing.Size(121, 15)
        Me.HeadingLabel.TabIndex = 34
        Me.HeadingLabel.Text = "Pay right severance "
        '
        'IncrementLabel
        '
        Me.IncrementLabel.AutoSize = True
        Me.IncrementLabel.Location = New System.Drawing.Point(15, 65)
        Me.IncrementLabel.Name = "IncrementLabel"
        Me.IncrementLabel.Size = New System.Drawing.Size(62, 15)
        Me.IncrementLabel.TabIndex = 28
        Me.IncrementLabel.Text = "Severance"
        '
        'PaymentAmount
        '
        Me.PaymentAmount.DecimalPlaces = 2
        Me.PaymentAmount.Increment = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.PaymentAmount.Location = New System.Drawing.Point(105, 65)
        Me.PaymentAmount.Maximum = New Decimal(New Integer() {1569325055, 23283064, 0, 0})
        Me.PaymentAmount.Name = "PaymentAmount"
        Me.PaymentAmount.Size = New System.Drawing.Size(125, 21)
        Me.PaymentAmount.TabIndex = 27
        Me.PaymentAmount.ThousandsSeparator = True
        Me.PaymentAmount.Value = New Decimal(New Integer() {25000, 0, 0, 0})
        '
        'Header
        '
        Me.Header.BackColor = System.Drawing.Color.White
        Me.Header.CaptionLabelText = "Payment Options"
        Me.Header.Dock = System.Windows.Forms.DockStyle.Top
        Me.Header.FirstLineLabelText = "Indicate how payment will be handled"
        Me.Header.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Header.Location = New System.Drawing.Point(0, 0)
        Me.Header.Name = "Header"
        Me.Header.Padding = New System.Windows.Forms.Padding(0, 7, 0, 0)
        Me.Header.Size = New System.Drawing.Size(515, 60)
        Me.Header.TabIndex = 22
        '
        'PaymentOptionsForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(515, 380)
        Me.Controls.Add(Me.MainTabs)
        Me.Controls.Add(Me.Header)
        Me.Controls.Add(Me.btnSave)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "PaymentOptionsForm"
        Me.Text = "Set Outplacement"
        Me.MainTabs.ResumeLayout(False)
        Me.GeneralTab.ResumeLayout(False)
        Me.GeneralTab.PerformLayout()
        CType(Me.OutplaceCount, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ScheduleTab.ResumeLayout(False)
        Me.ScheduleTab.PerformLayout()
        Me.OptionsGroup.ResumeLayout(False)
        Me.OptionsGroup.PerformLayout()
        CType(Me.TimespanCount, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PaymentAmount, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents Header As CaptionPanel
    Friend WithEvents MainTabs As System.Windows.Forms.TabControl
    Friend WithEvents GeneralTab As System.Windows.Forms.TabPage
    Friend WithEvents ScheduleTab As System.Windows.Forms.TabPage
    Friend WithEvents OptionsGroup As System.Windows.Forms.GroupBox
    Friend WithEvents IncrementLabel As System.Windows.Forms.Label
    Friend WithEvents PaymentAmount As System.Windows.Forms.NumericUpDown
    Friend WithEvents dtpExpiration As System.Windows.Forms.DateTimePicker
    Friend WithEvents PaymentUnitLabel As System.Windows.Forms.Label
    Friend WithEvents OutplaceCount As System.Windows.Forms.NumericUpDown
    Friend WithEvents OutplaceLabel As System.Windows.Forms.Label
    Friend WithEvents SeveranceCheck As System.Windows.Forms.CheckBox
    Friend WithEvents TimespanLabel As System.Windows.Forms.Label
    Friend WithEvents TimespanCount As System.Windows.Forms.NumericUpDown
    Friend WithEvents HeadingLabel As System.Windows.Forms.Label
End Class
