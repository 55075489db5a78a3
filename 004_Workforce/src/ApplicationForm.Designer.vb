<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ApplicationForm
    Inherits RecordFormBase

    Friend WithEvents ApplicationView As ApplicationDetailView

    ''' <summary>
    ''' Required designer variable.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Clean up any resources being used.
    ''' </summary>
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ApplicationForm))
        Me.ApplicationView = New ApplicationDetailView
        Me.SuspendLayout()
        '
        'ApplicationView1
        '
        Me.ApplicationView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ApplicationView.Name = "ApplicationView1"
        Me.ApplicationView.TabIndex = 0
        Me.ApplicationView.IsValid = False
        '
        'ApplicationForm
        '
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.Name = "ApplicationForm"
        Me.Controls.Add(Me.ApplicationView)
        Me.Text = "ApplicationForm"
        Me.Controls.SetChildIndex(Me.ApplicationView, 0)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
