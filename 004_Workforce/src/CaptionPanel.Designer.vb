Partial Friend NotInheritable Class CaptionPanel
    Inherits System.Windows.Forms.Panel

    'UserControl overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Control Form Designer
    Private components As System.ComponentModel.Container = Nothing

    Private panelCommon As System.Windows.Forms.Panel
    Private lblCaptionLabel As System.Windows.Forms.Label
    Private lblFirstLine As System.Windows.Forms.Label
    Private pnlFirstLine As System.Windows.Forms.Panel
    Private pnlSeparator As System.Windows.Forms.Label

    'NOTE: The following procedure is required by the Control Form Designer
    'It can be modified using the Control Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.panelCommon = New System.Windows.Forms.Panel
        Me.lblFirstLine = New System.Windows.Forms.Label
        Me.lblCaptionLabel = New System.Windows.Forms.Label
        Me.pnlFirstLine = New System.Windows.Forms.Panel
        Me.pnlSeparator = New System.Windows.Forms.Label
        Me.panelCommon.SuspendLayout()
        Me.SuspendLayout()
        '
        'panelCommon
        '
        Me.panelCommon.BackColor = System.Drawing.Color.White
        Me.panelCommon.Controls.Add(Me.lblFirstLine)
        Me.panelCommon.Controls.Add(Me.lblCaptionLabel)
        Me.panelCommon.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panelCommon.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.panelCommon.ForeColor = System.Drawing.SystemColors.WindowText
        Me.panelCommon.Location = New System.Drawing.Point(0, 7)
        Me.panelCommon.Name = "panelCommon"
        Me.panelCommon.Padding = New System.Windows.Forms.Padding(22, 0, 12, 0)
        Me.panelCommon.Size = New System.Drawing.Size(368, 53)
        Me.panelCommon.TabIndex = 6
        '
        'lblFirstLine
        '
        Me.lblFirstLine.BackColor = System.Drawing.Color.White
        Me.lblFirstLine.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblFirstLine.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblFirstLine.Location = New System.Drawing.Point(22, 23)
        Me.lblFirstLine.Name = "lblFirstLine"
        Me.lblFirstLine.Size = New System.Drawing.Size(334, 30)
        Me.lblFirstLine.TabIndex = 1
        Me.lblFirstLine.Text = "Fill in your personal information so that we can customize MSB–Mobile for you."
        '
        'lblCaptionLabel
        '
        Me.lblCaptionLabel.BackColor = System.Drawing.Color.White
        Me.lblCaptionLabel.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblCaptionLabel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblCaptionLabel.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCaptionLabel.Location = New System.Drawing.Point(22, 0)
        Me.lblCaptionLabel.Name = "lblCaptionLabel"
        Me.lblCaptionLabel.Size = New System.Drawing.Size(334, 23)
        Me.lblCaptionLabel.TabIndex = 0
        Me.lblCaptionLabel.Text = "MSB–Mobile Registration"
        '
        'pnlFirstLine
        '
        Me.pnlFirstLine.BackColor = System.Drawing.Color.White
        Me.pnlFirstLine.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlFirstLine.Location = New System.Drawing.Point(22, 23)
        Me.pnlFirstLine.Name = "pnlFirstLine"
        Me.pnlFirstLine.Padding = New System.Windows.Forms.Padding(22, 0, 0, 0)
        Me.pnlFirstLine.Size = New System.Drawing.Size(334, 37)
        Me.pnlFirstLine.TabIndex = 2
        '
        'pnlSeparator
        '
        Me.pnlSeparator.BackColor = System.Drawing.Color.White
        Me.pnlSeparator.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlSeparator.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlSeparator.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.pnlSeparator.Location = New System.Drawing.Point(0, 58)
        Me.pnlSeparator.Name = "pnlSeparator"
        Me.pnlSeparator.Size = New System.Drawing.Size(368, 2)
        Me.pnlSeparator.TabIndex = 3
        '
        'CaptionPanel
        '
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.pnlSeparator)
        Me.Controls.Add(Me.panelCommon)
        Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Padding = New System.Windows.Forms.Padding(0, 7, 0, 0)
        Me.Size = New System.Drawing.Size(368, 60)
        Me.panelCommon.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
