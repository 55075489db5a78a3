Partial Class ConfirmDialog
    Inherits System.Windows.Forms.Form

    Protected WithEvents btnCancel As System.Windows.Forms.Button
    Protected WithEvents ConfirmButton As System.Windows.Forms.Button
    Private components As System.ComponentModel.IContainer

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso Not components Is Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
		Me.ConfirmButton = New System.Windows.Forms.Button
		Me.btnCancel = New System.Windows.Forms.Button
		Me.SuspendLayout()
		'
		'ConfirmButton
		'
		Me.ConfirmButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.ConfirmButton.DialogResult = System.Windows.Forms.DialogResult.OK
		Me.ConfirmButton.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.ConfirmButton.Location = New System.Drawing.Point(223, 214)
		Me.ConfirmButton.Name = "btnOk"
		Me.ConfirmButton.Size = New System.Drawing.Size(75, 22)
		Me.ConfirmButton.TabIndex = 999
		Me.ConfirmButton.Text = "&OK"
		'
		'btnCancel
		'
		Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.btnCancel.Location = New System.Drawing.Point(305, 214)
		Me.btnCancel.Name = "btnCancel"
		Me.btnCancel.Size = New System.Drawing.Size(75, 22)
		Me.btnCancel.TabIndex = 1000
		Me.btnCancel.Text = "&Cancel"
		'
		'ConfirmDialog
		'
		Me.AcceptButton = Me.ConfirmButton
		Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
		Me.CancelButton = Me.btnCancel
		Me.ClientSize = New System.Drawing.Size(392, 246)
		Me.Controls.Add(Me.btnCancel)
		Me.Controls.Add(Me.ConfirmButton)
		Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "cj"
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
		Me.Text = "cj"
		Me.ResumeLayout(False)

	End Sub
End Class
