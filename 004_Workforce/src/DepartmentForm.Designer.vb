<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DepartmentForm
    Inherits RecordFormBase

#Region " Windows Form Designer generated code "

    Friend WithEvents DepartmentView1 As DepartmentView
    Private components As System.ComponentModel.IContainer
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

#End Region

#Region " Component Designer generated code "

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container

        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DepartmentForm))
        Me.DepartmentView1 = New DepartmentView
        Me.SuspendLayout()

        '
        'DepartmentView1
        '
        Me.DepartmentView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DepartmentView1.Name = "DepartmentView1"
        Me.DepartmentView1.TabIndex = 0
        Me.DepartmentView1.IsValid = False
        '
        'DepartmentForm
        '
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.Name = "DepartmentEditor"
        Me.Controls.Add(Me.DepartmentView1)
        Me.Text = "Department"
        Me.Controls.SetChildIndex(Me.DepartmentView1, 0)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

#End Region

End Class
