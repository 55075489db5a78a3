<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AnnualForm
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
    Friend WithEvents AnnualView As AnnualDetailView
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AnnualForm))
        Me.AnnualView = New AnnualDetailView
        Me.SuspendLayout()
        '
        'AnnualView
        '
        Me.AnnualView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.AnnualView.Name = "AnnualView1"
        Me.AnnualView.TabIndex = 0
        Me.AnnualView.IsValid = False
        '
        'AnnualForm
        '
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.Name = "Annual"
        Me.Controls.Add(Me.AnnualView)
        Me.Text = "Annual Leave"
        Me.Controls.SetChildIndex(Me.AnnualView, 0)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
