<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class GenderTypeForm
    Inherits RecordFormBase

    ' Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents GenderTypeView1 As GenderTypeView

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'NOTE: This procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(GenderTypeForm))
        Me.GenderTypeView1 = New GenderTypeView
        Me.SuspendLayout()
        '
        'GenderTypeView1
        '
        Me.GenderTypeView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GenderTypeView1.Name = "GenderTypeView1"
        Me.GenderTypeView1.TabIndex = 0
        Me.GenderTypeView1.IsValid = False
        '
        'GenderTypeForm
        '
        Me.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.Name = "GenderTypeView"
        Me.Controls.Add(Me.GenderTypeView1)
        Me.Text = "GenderTypeView"
        Me.Controls.SetChildIndex(Me.GenderTypeView1, 0)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
