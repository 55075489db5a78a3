<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class StatusTypeDialog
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
        Me.StatusTypeView1 = New StatusTypeDetailView
        Me.SuspendLayout()
        '
        'StatusTypeView1
        '
        Me.StatusTypeView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.StatusTypeView1.Name = "StatusTypeView1"
        Me.StatusTypeView1.TabIndex = 0
        Me.StatusTypeView1.IsValid = False
        '
        'StatusTypeDialog
        '
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.Name = "StatusTypeDialog"
        Me.Controls.Add(Me.StatusTypeView1)
        Me.Text = "Status Type"
        Me.Controls.SetChildIndex(Me.StatusTypeView1, 0)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents StatusTypeView1 As StatusTypeDetailView
End Class
