<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ReviewTypeEditForm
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
        Me.ReviewTypeView1 = New ReviewTypeDetailView
        Me.SuspendLayout()
        '
        'ReviewTypeView1
        '
        Me.ReviewTypeView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ReviewTypeView1.Name = "ReviewTypeView1"
        Me.ReviewTypeView1.TabIndex = 0
        Me.ReviewTypeView1.IsValid = False
        '
        'ReviewTypeEditForm
        '
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.Name = "ReviewTypeEditForm"
        Me.Controls.Add(Me.ReviewTypeView1)
        Me.Text = "Review Type"
        Me.Controls.SetChildIndex(Me.ReviewTypeView1, 0)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ReviewTypeView1 As ReviewTypeDetailView
End Class
