<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AnnualRateDialog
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
        Me.Label5 = New System.Windows.Forms.Label
        Me.numAnnual = New System.Windows.Forms.NumericUpDown
        Me.Label1 = New System.Windows.Forms.Label
        Me.btnApply = New System.Windows.Forms.Button
        Me.AccountIDEditor1 = New Framework.Gui.Controls.AccountCombo
        CType(Me.numAnnual, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(137, 89)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(39, 15)
        Me.Label5.TabIndex = 18
        Me.Label5.Text = "Value"
        '
        'numAnnual
        '
        Me.numAnnual.DecimalPlaces = 3
        Me.numAnnual.Increment = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.numAnnual.Location = New System.Drawing.Point(30, 87)
        Me.numAnnual.Maximum = New Decimal(New Integer() {-1304428545, 434162106, 542, 0})
        Me.numAnnual.Name = "numAnnual"
        Me.numAnnual.Size = New System.Drawing.Size(103, 21)
        Me.numAnnual.TabIndex = 16
        Me.numAnnual.ThousandsSeparator = True
        Me.numAnnual.Value = New Decimal(New Integer() {40165, 0, 0, 196608})
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(27, 60)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(254, 15)
        Me.Label1.TabIndex = 19
        Me.Label1.Text = "Use this form to change Annual by Account"
        '
        'btnApply
        '
        Me.btnApply.Location = New System.Drawing.Point(233, 130)
        Me.btnApply.Name = "btnApply"
        Me.btnApply.Size = New System.Drawing.Size(75, 23)
        Me.btnApply.TabIndex = 25
        Me.btnApply.Text = "&Apply"
        Me.btnApply.UseVisualStyleBackColor = True
        '
        'AccountIDEditor1
        '
        Me.AccountIDEditor1.AllowAddNewItem = False
        Me.AccountIDEditor1.AllowDrop = True
        Me.AccountIDEditor1.BackColor = System.Drawing.SystemColors.Window
        Me.AccountIDEditor1.BorderColor = System.Drawing.SystemColors.ActiveBorder
        Me.AccountIDEditor1.Enabled = True
        Me.AccountIDEditor1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AccountIDEditor1.Label = "For Account:"
        Me.AccountIDEditor1.LabelFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AccountIDEditor1.LabelForeColor = System.Drawing.SystemColors.ControlText
        Me.AccountIDEditor1.LabelOrientation = Common.LabelOrientation.Top
        Me.AccountIDEditor1.Location = New System.Drawing.Point(29, 9)
        Me.AccountIDEditor1.Name = "AccountIDEditor1"
        Me.AccountIDEditor1.SelectedValue = 0
        Me.AccountIDEditor1.Size = New System.Drawing.Size(267, 40)
        Me.AccountIDEditor1.TabIndex = 27
        '
        'AnnualRateDialog
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(321, 165)
        Me.Controls.Add(Me.AccountIDEditor1)
        Me.Controls.Add(Me.btnApply)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.numAnnual)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "AnnualRateDialog"
        Me.Text = "Update Annual"
        CType(Me.numAnnual, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents numAnnual As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnApply As System.Windows.Forms.Button
    Friend WithEvents AccountIDEditor1 As Framework.Gui.Controls.AccountCombo
End Class
