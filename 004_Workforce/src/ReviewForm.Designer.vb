<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ReviewForm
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
        Me.ReviewView1 = New ReviewForm2
        Me.SuspendLayout()
        '
        'ReviewView1
        '
        Me.ReviewView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ReviewView1.Name = "ReviewView1"
        Me.ReviewView1.TabIndex = 0
        Me.ReviewView1.IsValid = False
        '
        'ReviewForm
        '
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.Name = "ReviewForm"
        Me.Controls.Add(Me.ReviewView1)
        Me.Text = "Review"
        Me.Controls.SetChildIndex(Me.ReviewView1, 0)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ReviewView1 As ReviewForm2
End Class
