<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PermissionForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PermissionForm))
        Me.PermissionView1 = New PermissionDetailView
        Me.SuspendLayout()
        '
        'PermissionView1
        '
        Me.PermissionView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PermissionView1.Name = "PermissionView1"
        Me.PermissionView1.TabIndex = 0
        Me.PermissionView1.IsValid = False
        '
        'PermissionForm
        '
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.Name = "PermissionForm"
        Me.Controls.Add(Me.PermissionView1)
        Me.Text = "PermissionForm"
        Me.Controls.SetChildIndex(Me.PermissionView1, 0)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PermissionView1 As PermissionDetailView
End Class
