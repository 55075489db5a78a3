<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UnlockForm
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.cmdOK = New System.Windows.Forms.Button
        Me.label2 = New System.Windows.Forms.Label
        Me.txtUnlockKey = New System.Windows.Forms.TextBox
        Me.label1 = New System.Windows.Forms.Label
        Me.RemainingPrefixLabel = New System.Windows.Forms.Label
        Me.DaysLeftLabel = New System.Windows.Forms.Label
        Me.DaysSuffixLabel = New System.Windows.Forms.Label
        Me.DaysProgressBar = New System.Windows.Forms.ProgressBar
        Me.Label5 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'cmdOK
        '
        Me.cmdOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.cmdOK.Location = New System.Drawing.Point(560, 150)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(75, 23)
        Me.cmdOK.TabIndex = 10
        Me.cmdOK.Text = "Close"
        '
        'label2
        '
        Me.label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.label2.Location = New System.Drawing.Point(9, 83)
        Me.label2.Name = "label2"
        Me.label2.Size = New System.Drawing.Size(88, 20)
        Me.label2.TabIndex = 9
        Me.label2.Text = "Unlock Key"
        Me.label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtUnlockKey
        '
        Me.txtUnlockKey.Location = New System.Drawing.Point(97, 83)
        Me.txtUnlockKey.Name = "txtUnlockKey"
        Me.txtUnlockKey.Size = New System.Drawing.Size(544, 21)
        Me.txtUnlockKey.TabIndex = 8
        '
        'label1
        '
        Me.label1.Location = New System.Drawing.Point(6, 6)
        Me.label1.Name = "label1"
        Me.label1.Size = New System.Drawing.Size(608, 31)
        Me.label1.TabIndex = 7
        Me.label1.Text = "The unlock period have expires. To continue using the application, Either provide" & _
            " valid Unlock Key or Contact the Contoso Support."
        '
        'RemainingPrefixLabel
        '
        Me.RemainingPrefixLabel.AutoSize = True
        Me.RemainingPrefixLabel.Location = New System.Drawing.Point(6, 49)
        Me.RemainingPrefixLabel.Name = "Label3"
        Me.RemainingPrefixLabel.Size = New System.Drawing.Size(170, 13)
        Me.RemainingPrefixLabel.TabIndex = 11
        Me.RemainingPrefixLabel.Text = "Your Product is Valid for more than "
        '
        'DaysLeftLabel
        '
        Me.DaysLeftLabel.AutoSize = True
        Me.DaysLeftLabel.Location = New System.Drawing.Point(184, 49)
        Me.DaysLeftLabel.Name = "lblDays"
        Me.DaysLeftLabel.Size = New System.Drawing.Size(19, 13)
        Me.DaysLeftLabel.TabIndex = 12
        Me.DaysLeftLabel.Text = "15"
        '
        'DaysSuffixLabel
        '
        Me.DaysSuffixLabel.AutoSize = True
        Me.DaysSuffixLabel.Location = New System.Drawing.Point(228, 49)
        Me.DaysSuffixLabel.Name = "Label4"
        Me.DaysSuffixLabel.Size = New System.Drawing.Size(30, 13)
        Me.DaysSuffixLabel.TabIndex = 13
        Me.DaysSuffixLabel.Text = "Days"
        '
        'DaysProgressBar
        '
        Me.DaysProgressBar.Location = New System.Drawing.Point(97, 124)
        Me.DaysProgressBar.Name = "prgDays"
        Me.DaysProgressBar.Size = New System.Drawing.Size(387, 23)
        Me.DaysProgressBar.TabIndex = 14
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label5.Location = New System.Drawing.Point(9, 127)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(82, 20)
        Me.Label5.TabIndex = 15
        Me.Label5.Text = "Days Left"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'UnlockForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(647, 185)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.DaysProgressBar)
        Me.Controls.Add(Me.DaysSuffixLabel)
        Me.Controls.Add(Me.DaysLeftLabel)
        Me.Controls.Add(Me.RemainingPrefixLabel)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.label2)
        Me.Controls.Add(Me.txtUnlockKey)
        Me.Controls.Add(Me.label1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmReqest"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = " Waqtu Request Key"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Private WithEvents cmdOK As System.Windows.Forms.Button
    Private WithEvents label2 As System.Windows.Forms.Label
    Private WithEvents txtUnlockKey As System.Windows.Forms.TextBox
    Private WithEvents label1 As System.Windows.Forms.Label
    Friend WithEvents RemainingPrefixLabel As System.Windows.Forms.Label
    Friend WithEvents DaysLeftLabel As System.Windows.Forms.Label
    Friend WithEvents DaysSuffixLabel As System.Windows.Forms.Label
    Friend WithEvents DaysProgressBar As System.Windows.Forms.ProgressBar
    Private WithEvents Label5 As System.Windows.Forms.Label
End Class
