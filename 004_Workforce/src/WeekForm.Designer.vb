<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class WeekForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(WeekForm))
        Me.WeekView = New WeekEditView
        Me.SuspendLayout()
        '
        'WeekView1
        '
        Me.WeekView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WeekView.Name = "WeekView1"
        Me.WeekView.TabIndex = 0
        Me.WeekView.IsValid = False
        '
        'frmWeek
        '
        Me.Font = New System.Drawing.Font("Arial", 8.25!)
        Me.Name = "frmWeek"
        Me.Controls.Add(Me.WeekView)
        Me.Text = "Yeshuti"
        Me.Controls.SetChildIndex(Me.WeekView, 0)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents WeekView As WeekEditView

End Class
