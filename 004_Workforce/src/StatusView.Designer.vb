<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class StatusView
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(StatusView))
        Me.StatusView1 = New StatusEditorView
        Me.SuspendLayout()
        '
        'StatusView1
        '
        Me.StatusView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.StatusView1.Name = "StatusView1"
        Me.StatusView1.TabIndex = 0
        Me.StatusView1.IsValid = False
        '
        'StatusView
        '
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.Name = "StatusForm"
        Me.Controls.Add(Me.StatusView1)
        Me.Text = "StatusForm"
        Me.Controls.SetChildIndex(Me.StatusView1, 0)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents StatusView1 As StatusEditorView
End Class
