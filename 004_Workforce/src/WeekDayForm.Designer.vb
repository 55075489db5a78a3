<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class WeekDayForm
    Inherits RecordFormBase

    Friend WithEvents CurrentView As WeekDayDetailView
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(WeekDayForm))
        Me.CurrentView = New WeekDayDetailView
        Me.SuspendLayout()
        '
        'CurrentView
        '
        Me.CurrentView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CurrentView.IsValid = False
        Me.CurrentView.Name = "WeekDayView1"
        Me.CurrentView.TabIndex = 0
        '
        'WeekDayForm
        '
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.Name = "WeekDayView"
        Me.Controls.Add(Me.CurrentView)
        Me.Text = "WeekDayView"
        Me.Controls.SetChildIndex(Me.CurrentView, 0)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
