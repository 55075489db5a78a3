Partial Friend NotInheritable Class ActionForm
    Inherits System.Windows.Forms.Form

    Protected ExitButton As System.Windows.Forms.Button
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.Component
    Protected Shadows HelpButton As System.Windows.Forms.Button
    Protected OkButton As System.Windows.Forms.Button

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.OkButton = New System.Windows.Forms.Button
        Me.ExitButton = New System.Windows.Forms.Button
        Me.HelpButton = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'OkButton
        '
        Me.OkButton.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right
        Me.OkButton.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.OkButton.Location = New System.Drawing.Point(428, 324)
        Me.OkButton.Name = "btnCancel"
        Me.OkButton.Size = New System.Drawing.Size(75, 24)
        Me.OkButton.TabIndex = 0
        Me.OkButton.Text = "Cancel"
        '
        'ExitButton
        '
        Me.ExitButton.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right
        Me.ExitButton.CausesValidation = False
        Me.ExitButton.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ExitButton.Location = New System.Drawing.Point(515, 324)
        Me.ExitButton.Name = "btnContinue"
        Me.ExitButton.Size = New System.Drawing.Size(75, 24)
        Me.ExitButton.TabIndex = 0
        Me.ExitButton.Text = "Continue"
        '
        'HelpButton
        '
        Me.HelpButton.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left
        Me.HelpButton.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.HelpButton.Location = New System.Drawing.Point(12, 324)
        Me.HelpButton.Name = "btnQuit"
        Me.HelpButton.Size = New System.Drawing.Size(75, 24)
        Me.HelpButton.TabIndex = 0
        Me.HelpButton.Text = "Close"
        '
        'ActionForm
        '
        Me.AcceptButton = Me.OkButton
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
        Me.ClientSize = New System.Drawing.Size(602, 356)
        Me.Controls.Add(Me.ExitButton)
        Me.Controls.Add(Me.OkButton)
        Me.Controls.Add(Me.HelpButton)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmExceptionReporter"
        Me.Padding = New System.Windows.Forms.Padding(0, 0, 0, 43)
        Me.ShowInTaskbar = False
        Me.Text = "There was an error"
        Me.ResumeLayout(False)

    End Sub

End Class
