<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SuccessionView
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SuccessionView))
        Me.SuccessionView1 = New SuccessionDetailView
        Me.SuspendLayout()
        '
        'SuccessionView1
        '
        Me.SuccessionView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SuccessionView1.Name = "SuccessionView1"
        Me.SuccessionView1.TabIndex = 0
        Me.SuccessionView1.IsValid = False
        '
        'SuccessionView
        '
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.Name = "SuccessionForm"
        Me.Controls.Add(Me.SuccessionView1)
        Me.Text = "SuccessionForm"
        Me.Controls.SetChildIndex(Me.SuccessionView1, 0)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents SuccessionView1 As SuccessionDetailView
End Class
