<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ReferenceForm
    Inherits RecordFormBase

    Friend WithEvents View As ReferenceDetailView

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
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ReferenceForm))
        Me.View = New ReferenceDetailView
        Me.SuspendLayout()
        '
        'View
        '
        Me.View.Dock = System.Windows.Forms.DockStyle.Fill
        Me.View.Name = "ReferenceView1"
        Me.View.TabIndex = 0
        Me.View.IsValid = False
        '
        'ReferenceForm
        '
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.Name = "ReferenceView"
        Me.Controls.Add(Me.View)
        Me.Text = "ReferenceView"
        Me.Controls.SetChildIndex(Me.View, 0)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
