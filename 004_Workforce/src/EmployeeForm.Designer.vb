<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EmployeeForm
    Inherits RecordFormBase

    ' Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents EmployeeView1 As EmployeeDetailView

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(EmployeeForm))
        Me.EmployeeView1 = New EmployeeDetailView
        Me.SuspendLayout()
        '
        'EmployeeView1
        '
        Me.EmployeeView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.EmployeeView1.Name = "EmployeeView1"
        Me.EmployeeView1.TabIndex = 0
        Me.EmployeeView1.IsValid = False
        '
        'EmployeeForm
        '
        Me.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.Name = "EmployeeView"
        Me.Controls.Add(Me.EmployeeView1)
        Me.Text = "EmployeeView"
        Me.Controls.SetChildIndex(Me.EmployeeView1, 0)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
