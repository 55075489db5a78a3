<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CountyForm
    Inherits RecordFormBase

    Friend WithEvents CountyView1 As CountyDetailView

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CountyForm))
        Me.CountyView1 = New CountyDetailView
        Me.SuspendLayout()
        '
        'CountyView1
        '
        Me.CountyView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CountyView1.Name = "CountyView1"
        Me.CountyView1.TabIndex = 0
        Me.CountyView1.IsValid = False
        '
        'CountyForm
        '
        Me.Font = New System.Drawing.Font("Arial", 8.25!)
        Me.Name = "CountyForm"
        Me.Controls.Add(Me.CountyView1)
        Me.Text = "County"
        Me.Controls.SetChildIndex(Me.CountyView1, 0)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
