<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ScoreView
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ScoreView))
        Me.ScoreView1 = New ScoreDetailView
        Me.SuspendLayout()
        '
        'ScoreView1
        '
        Me.ScoreView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ScoreView1.Name = "ScoreView1"
        Me.ScoreView1.TabIndex = 0
        Me.ScoreView1.IsValid = False
        '
        'ScoreView
        '
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.Name = "ScoreForm"
        Me.Controls.Add(Me.ScoreView1)
        Me.Text = "ScoreForm"
        Me.Controls.SetChildIndex(Me.ScoreView1, 0)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ScoreView1 As ScoreDetailView
End Class
