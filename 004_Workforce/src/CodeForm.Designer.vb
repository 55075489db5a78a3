<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend NotInheritable Class CodeForm
    Inherits RecordFormBase

    ' NOTE: The following procedure is required by the Windows Form Designer
    ' It can be modified using the Windows Form Designer.
    ' Do not modify it using the code editor.
    Friend WithEvents CodeView1 As ApplicantEmployeeView
    Private components As System.ComponentModel.IContainer

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)

        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)

    End Sub

    ' NOTE: The following procedure is required by the Windows Form Designer
    ' It can be modified using the Windows Form Designer.
    ' Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CodeForm))

        Me.CodeView1 = New ApplicantEmployeeView
        Me.SuspendLayout()
        '
        'CodeView1
        '
        Me.CodeView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CodeView1.Name = "CodeView1"
        Me.CodeView1.TabIndex = 0
        Me.CodeView1.IsValid = False
        '
        'CodeForm
        '
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.Name = "FrmCodeEditView"
        Me.Controls.Add(Me.CodeView1)
        Me.Text = "Code"
        Me.Controls.SetChildIndex(Me.CodeView1, 0)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
