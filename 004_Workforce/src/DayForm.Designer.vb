<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DayForm
    Inherits RecordFormBase

    Friend WithEvents DayView1 As DayEditorView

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DayForm))
        Me.DayView1 = New DayEditorView
        Me.SuspendLayout()
        '
        'DayView1
        '
        Me.DayView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DayView1.Name = "DayView1"
        Me.DayView1.TabIndex = 0
        Me.DayView1.IsValid = False
        '
        'DayForm
        '
        Me.Font = New System.Drawing.Font("Arial", 8.25!)
        Me.Name = "DayForm"
        Me.Controls.Add(Me.DayView1)
        Me.Text = "Day"
        Me.Controls.SetChildIndex(Me.DayView1, 0)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
