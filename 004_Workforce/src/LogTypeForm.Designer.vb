<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LogTypeForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(LogTypeForm))
        Me.LogTypeView1 = New LogTypeEditView
        Me.SuspendLayout()
        '
        'LogTypeView1
        '
        Me.LogTypeView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LogTypeView1.Name = "LogTypeView1"
        Me.LogTypeView1.TabIndex = 0
        Me.LogTypeView1.IsValid = False
        '
        'LogTypeForm
        '
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.Name = "LogTypeForm"
        Me.Controls.Add(Me.LogTypeView1)
        Me.Text = "LogTypeForm"
        Me.Controls.SetChildIndex(Me.LogTypeView1, 0)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LogTypeView1 As LogTypeEditView
End Class
