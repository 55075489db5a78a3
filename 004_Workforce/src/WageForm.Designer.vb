<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class WageForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(WageForm))
        Me.WageView = New WageView
        Me.SuspendLayout()
        '
        'WageView1
        '
        Me.WageView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WageView.Name = "WageView1"
        Me.WageView.TabIndex = 0
        Me.WageView.IsValid = False
        '
        'frmWage
        '
        Me.Font = New System.Drawing.Font("Arial", 8.25!)
        Me.Name = "frmWage"
        Me.Controls.Add(Me.WageView)
        Me.Text = "Wage Location"
        Me.Controls.SetChildIndex(Me.WageView, 0)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents WageView As WageView

End Class
