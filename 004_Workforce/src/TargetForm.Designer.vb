<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TargetForm
    Inherits RecordFormBase

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso Not Me.components Is Nothing Then
            Me.components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub


    ' Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer


    ' NOTE: The following procedure is required by the Windows Form Designer
    ' It can be modified using the Windows Form Designer.  
    ' Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(TargetForm))
        Me.TargetView = New TargetEditorView
        Me.SuspendLayout()
        '
        'TargetView1
        '
        Me.TargetView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TargetView.Name = "TargetView1"
        Me.TargetView.TabIndex = 0
        Me.TargetView.IsValid = False
        '
        'frmTarget
        '
        Me.Font = New System.Drawing.Font("Arial", 8.25!)
        Me.Name = "frmTarget"
        Me.Controls.Add(Me.TargetView)
        Me.Text = "Target"
        Me.Controls.SetChildIndex(Me.TargetView, 0)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents TargetView As TargetEditorView

End Class
