<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PhotoForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PhotoForm))
        Me.PhotoView1 = New PhotoEditView()
        Me.SuspendLayout()
        '
        'PhotoView1
        '
        Me.PhotoView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PhotoView1.Name = "PhotoView1"
        Me.PhotoView1.TabIndex = 0
        Me.PhotoView1.IsValid = False
        '
        'PhotoForm
        '
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.Name = "PhotoForm"
        Me.Controls.Add(Me.PhotoView1)
        Me.Text = "PhotoForm"
        Me.Controls.SetChildIndex(Me.PhotoView1, 0)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PhotoView1 As PhotoEditView
End Class
