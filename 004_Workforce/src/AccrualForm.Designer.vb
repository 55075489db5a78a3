<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AccrualForm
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
    Friend WithEvents AccrualView As AccrualDetailView
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AccrualForm))
        Me.AccrualView = New AccrualDetailView
        Me.SuspendLayout()
        '
        'AccrualView
        '
        Me.AccrualView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.AccrualView.Name = "AccrualView1"
        Me.AccrualView.TabIndex = 0
        Me.AccrualView.IsValid = False
        '
        'AccrualForm
        '
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.Name = "Accrual"
        Me.Controls.Add(Me.AccrualView)
        Me.Text = "Accrual"
        Me.Controls.SetChildIndex(Me.AccrualView, 0)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
