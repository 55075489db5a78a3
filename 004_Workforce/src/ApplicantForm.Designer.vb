<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ApplicantForm
    Inherits RecordFormBase

    Friend WithEvents ApplicantView As ApplicantDetailView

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ApplicantForm))
        Me.ApplicantView = New ApplicantDetailView
        Me.SuspendLayout()
        '
        'ApplicantView1
        '
        Me.ApplicantView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ApplicantView.Name = "ApplicantView1"
        Me.ApplicantView.TabIndex = 0
        Me.ApplicantView.IsValid = False
        '
        'ApplicantForm
        '
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.Name = "ApplicantForm"
        Me.Controls.Add(Me.ApplicantView)
        Me.Text = "ApplicantForm"
        Me.Controls.SetChildIndex(Me.ApplicantView, 0)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
