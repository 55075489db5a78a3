Partial Friend NotInheritable Class ErrorReportForm
    Inherits System.Windows.Forms.Form

    Private txtException As System.Windows.Forms.TextBox
    Private chkSystem As System.Windows.Forms.CheckBox
    Private chkVersion As System.Windows.Forms.CheckBox
    Private lblReProduceExplanation As System.Windows.Forms.Label
    Private lblReporter As System.Windows.Forms.Label
    Private lblReportExplain As System.Windows.Forms.Label
    Friend WithEvents ReportButton As System.Windows.Forms.Button
    Friend WithEvents DismissButton As System.Windows.Forms.Button
    Friend WithEvents CaptionLabel As System.Windows.Forms.Label
    Friend WithEvents VersionLabel As System.Windows.Forms.Label
    Friend WithEvents btnSystem As System.Windows.Forms.Button
    Friend WithEvents IconPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents AbortButton As System.Windows.Forms.Button

    Public Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ErrorReportForm))
        Me.lblReportExplain = New System.Windows.Forms.Label
        Me.lblReporter = New System.Windows.Forms.Label
        Me.lblReProduceExplanation = New System.Windows.Forms.Label
        Me.chkVersion = New System.Windows.Forms.CheckBox
        Me.chkSystem = New System.Windows.Forms.CheckBox
        Me.txtException = New System.Windows.Forms.TextBox
        Me.ReportButton = New System.Windows.Forms.Button
        Me.DismissButton = New System.Windows.Forms.Button
        Me.CaptionLabel = New System.Windows.Forms.Label
        Me.VersionLabel = New System.Windows.Forms.Label
        Me.btnSystem = New System.Windows.Forms.Button
        Me.IconPictureBox = New System.Windows.Forms.PictureBox
        Me.AbortButton = New System.Windows.Forms.Button
        CType(Me.IconPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblReportExplain
        '
        Me.lblReportExplain.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblReportExplain.Location = New System.Drawing.Point(216, 6)
        Me.lblReportExplain.Name = "lblReportExplain"
        Me.lblReportExplain.Size = New System.Drawing.Size(474, 45)
        Me.lblReportExplain.TabIndex = 6
        Me.lblReportExplain.Text = "Das Programm konnte nicht weiterarbeiten und ist nun beendet worden."
        '
        'lblReporter
        '
        Me.lblReporter.Location = New System.Drawing.Point(216, 58)
        Me.lblReporter.Name = "lblReporter"
        Me.lblReporter.Size = New System.Drawing.Size(474, 75)
        Me.lblReporter.TabIndex = 8
        Me.lblReporter.Text = resources.GetString("lblReporter.Text")
        '
        'lblReProduceExplanation
        '
        Me.lblReProduceExplanation.Location = New System.Drawing.Point(216, 140)
        Me.lblReProduceExplanation.Name = "lblReProduceExplanation"
        Me.lblReProduceExplanation.Size = New System.Drawing.Size(538, 21)
        Me.lblReProduceExplanation.TabIndex = 9
        Me.lblReProduceExplanation.Text = "Versuchen Sie zunächst den Fehler nachzustellen, bevor Sie den Bericht senden. " & _
            "Beschreiben Sie das Problem:"
        '
        'chkVersion
        '
        Me.chkVersion.Checked = True
        Me.chkVersion.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkVersion.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkVersion.Location = New System.Drawing.Point(216, 311)
        Me.chkVersion.Name = "chkVersion"
        Me.chkVersion.Size = New System.Drawing.Size(528, 22)
        Me.chkVersion.TabIndex = 3
        Me.chkVersion.Text = "Version"
        '
        'chkSystem
        '
        Me.chkSystem.Checked = True
        Me.chkSystem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSystem.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkSystem.Location = New System.Drawing.Point(216, 279)
        Me.chkSystem.Name = "chkSystem"
        Me.chkSystem.Size = New System.Drawing.Size(528, 22)
        Me.chkSystem.TabIndex = 2
        Me.chkSystem.Text = "Systeminformationen"
        '
        'txtException
        '
        Me.txtException.Enabled = False
        Me.txtException.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtException.Location = New System.Drawing.Point(216, 162)
        Me.txtException.Multiline = True
        Me.txtException.Name = "txtException"
        Me.txtException.Size = New System.Drawing.Size(465, 109)
        Me.txtException.TabIndex = 0
        Me.txtException.Text = ""
        '
        'ReportButton
        '
        Me.ReportButton.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ReportButton.Location = New System.Drawing.Point(494, 343)
        Me.ReportButton.Name = "btnReport"
        Me.ReportButton.Size = New System.Drawing.Size(90, 23)
        Me.ReportButton.TabIndex = 3
        Me.ReportButton.Text = "&Report"
        '
        'DismissButton
        '
        Me.DismissButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.DismissButton.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.DismissButton.Location = New System.Drawing.Point(600, 343)
        Me.DismissButton.Name = "btnCancel"
        Me.DismissButton.Size = New System.Drawing.Size(90, 23)
        Me.DismissButton.TabIndex = 4
        Me.DismissButton.Text = "Beenden"
        '
        'CaptionLabel
        '
        Me.CaptionLabel.BackColor = System.Drawing.Color.White
        Me.CaptionLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CaptionLabel.Location = New System.Drawing.Point(19, 296)
        Me.CaptionLabel.Name = "lblMessage"
        Me.CaptionLabel.Size = New System.Drawing.Size(188, 23)
        Me.CaptionLabel.TabIndex = 12
        Me.CaptionLabel.Text = "Systeminformationen senden:"
        '
        'VersionLabel
        '
        Me.VersionLabel.BackColor = System.Drawing.Color.White
        Me.VersionLabel.Location = New System.Drawing.Point(8, 319)
        Me.VersionLabel.Name = "lblExplanation"
        Me.VersionLabel.Size = New System.Drawing.Size(199, 47)
        Me.VersionLabel.TabIndex = 13
        Me.VersionLabel.Text = "Ihr Bericht wird durch einen Browser verschickt mit folgenden Inhalt:"
        '
        'btnSystem
        '
        Me.btnSystem.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnSystem.Location = New System.Drawing.Point(322, 343)
        Me.btnSystem.Name = "btnSystem"
        Me.btnSystem.Size = New System.Drawing.Size(163, 23)
        Me.btnSystem.TabIndex = 2
        Me.btnSystem.Text = "Systeminformationen"
        '
        'IconPictureBox
        '
        Me.IconPictureBox.BackColor = System.Drawing.Color.White
        Me.IconPictureBox.Dock = System.Windows.Forms.DockStyle.Left
        Me.IconPictureBox.Image = CType(resources.GetObject("picBox.Image"), System.Drawing.Image)
        Me.IconPictureBox.Location = New System.Drawing.Point(5, 5)
        Me.IconPictureBox.Name = "picBox"
        Me.IconPictureBox.Size = New System.Drawing.Size(202, 366)
        Me.IconPictureBox.TabIndex = 16
        Me.IconPictureBox.TabStop = False
        '
        'AbortButton
        '
        Me.AbortButton.DialogResult = System.Windows.Forms.DialogResult.Abort
        Me.AbortButton.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.AbortButton.Location = New System.Drawing.Point(224, 343)
        Me.AbortButton.Name = "btnContinue"
        Me.AbortButton.Size = New System.Drawing.Size(90, 23)
        Me.AbortButton.TabIndex = 1
        Me.AbortButton.Text = "&Weitermachen"
        '
        'ErrorReportForm
        '
        Me.AcceptButton = Me.ReportButton
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
        Me.CancelButton = Me.DismissButton
        Me.ClientSize = New System.Drawing.Size(705, 376)
        Me.Controls.Add(Me.AbortButton)
        Me.Controls.Add(Me.btnSystem)
        Me.Controls.Add(Me.VersionLabel)
        Me.Controls.Add(Me.CaptionLabel)
        Me.Controls.Add(Me.DismissButton)
        Me.Controls.Add(Me.ReportButton)
        Me.Controls.Add(Me.lblReProduceExplanation)
        Me.Controls.Add(Me.lblReporter)
        Me.Controls.Add(Me.lblReportExplain)
        Me.Controls.Add(Me.chkVersion)
        Me.Controls.Add(Me.chkSystem)
        Me.Controls.Add(Me.txtException)
        Me.Controls.Add(Me.IconPictureBox)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmExceptionReporterFull"
        Me.Padding = New System.Windows.Forms.Padding(5)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Software Unerwartet beendet: "
        CType(Me.IconPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
