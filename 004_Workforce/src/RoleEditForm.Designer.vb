<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RoleEditForm
    Inherits RecordFormBase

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
        Me.components = New System.ComponentModel.Container
        Me.RoleView1 = New RoleDetailView
        Me.SuspendLayout()
        '
        'RoleView1
        '
        Me.RoleView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RoleView1.Name = "RoleView1"
        Me.RoleView1.TabIndex = 0
        Me.RoleView1.IsValid = False
        '
        'RoleEditForm
        '
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.Name = "RoleEditForm"
        Me.Controls.Add(Me.RoleView1)
        Me.Text = "Role"
        Me.Controls.SetChildIndex(Me.RoleView1, 0)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents RoleView1 As RoleDetailView
End Class
