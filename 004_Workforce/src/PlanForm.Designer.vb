<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PlanForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PlanForm))
        Me.PlanView1 = New PlanDetailView
        Me.SuspendLayout()
        '
        'PlanView1
        '
        Me.PlanView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PlanView1.Name = "PlanView1"
        Me.PlanView1.TabIndex = 0
        Me.PlanView1.IsValid = False
        '
        'PlanForm
        '
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.Name = "PlanForm"
        Me.Controls.Add(Me.PlanView1)
        Me.Text = "PlanForm"
        Me.Controls.SetChildIndex(Me.PlanView1, 0)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PlanView1 As PlanDetailView
End Class
