<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CountryForm
    Inherits RecordFormBase

    Friend WithEvents CountryView1 As CountryDetailView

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CountryForm))
        Me.CountryView1 = New CountryDetailView
        Me.SuspendLayout()
        '
        'CountryView1
        '
        Me.CountryView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CountryView1.Name = "CountryView1"
        Me.CountryView1.TabIndex = 0
        Me.CountryView1.IsValid = False
        '
        'CountryForm
        '
        Me.Font = New System.Drawing.Font("Arial", 8.25!)
        Me.Name = "CountryForm"
        Me.Controls.Add(Me.CountryView1)
        Me.Text = "Country"
        Me.Controls.SetChildIndex(Me.CountryView1, 0)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
