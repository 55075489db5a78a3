<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class GrantForm
    Inherits RecordFormBase

    ' Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents GrantView1 As GrantEditView

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'NOTE: This procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(GrantForm))
        Me.GrantView1 = New GrantEditView
        Me.SuspendLayout()
        '
        'GrantView1
        '
        Me.GrantView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GrantView1.Name = "GrantView1"
        Me.GrantView1.TabIndex = 0
        Me.GrantView1.IsValid = False
        '
        'GrantForm
        '
        Me.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.Name = "GrantView"
        Me.Controls.Add(Me.GrantView1)
        Me.Text = "GrantView"
        Me.Controls.SetChildIndex(Me.GrantView1, 0)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
