<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PositionForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PositionForm))
        Me.PositionView1 = New PositionDetailView
        Me.SuspendLayout()
        '
        'PositionView1
        '
        Me.PositionView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PositionView1.Name = "PositionView1"
        Me.PositionView1.TabIndex = 0
        Me.PositionView1.IsValid = False
        '
        'PositionForm
        '
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.Name = "PositionForm"
        Me.Controls.Add(Me.PositionView1)
        Me.Text = "PositionForm"
        Me.Controls.SetChildIndex(Me.PositionView1, 0)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PositionView1 As PositionDetailView
End Class
