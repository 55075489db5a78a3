<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MobilityTypeForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MobilityTypeForm))
        Me.MobilityTypeView1 = New MobilityTypeDetailView
        Me.SuspendLayout()
        '
        'MobilityTypeView1
        '
        Me.MobilityTypeView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MobilityTypeView1.Name = "MobilityTypeView1"
        Me.MobilityTypeView1.TabIndex = 0
        Me.MobilityTypeView1.IsValid = False
        '
        'MobilityTypeForm
        '
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.Name = "MobilityTypeForm"
        Me.Controls.Add(Me.MobilityTypeView1)
        Me.Text = "MobilityTypeForm"
        Me.Controls.SetChildIndex(Me.MobilityTypeView1, 0)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MobilityTypeView1 As MobilityTypeDetailView
End Class
