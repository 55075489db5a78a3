<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class VeteranTypeForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(VeteranTypeForm))
        Me.VeteranTypeView1 = New VeteranTypeDetailView
        Me.SuspendLayout()
        '
        'VeteranTypeView1
        '
        Me.VeteranTypeView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.VeteranTypeView1.Name = "VeteranTypeView1"
        Me.VeteranTypeView1.TabIndex = 0
        Me.VeteranTypeView1.IsValid = False
        '
        'frmVeteranType
        '
        Me.Font = New System.Drawing.Font("Arial", 8.25!)
        Me.Name = "frmVeteranType"
        Me.Controls.Add(Me.VeteranTypeView1)
        Me.Text = "Veteran Type"
        Me.Controls.SetChildIndex(Me.VeteranTypeView1, 0)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents VeteranTypeView1 As VeteranTypeDetailView

End Class
