<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class WageTypeForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(WageTypeForm))
        Me.WageTypeView = New WageTypeView
        Me.SuspendLayout()
        '
        'WageTypeView1
        '
        Me.WageTypeView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WageTypeView.Name = "WageTypeView1"
        Me.WageTypeView.TabIndex = 0
        Me.WageTypeView.IsValid = False
        '
        'frmWageType
        '
        Me.Font = New System.Drawing.Font("Arial", 8.25!)
        Me.Name = "frmWageType"
        Me.Controls.Add(Me.WageTypeView)
        Me.Text = "Wage Type"
        Me.Controls.SetChildIndex(Me.WageTypeView, 0)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents WageTypeView As WageTypeView

End Class
