<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend NotInheritable Class CompanyForm
    Inherits RecordFormBase

    ' NOTE: The following procedure is required by the Windows Form Designer
    ' It can be modified using the Windows Form Designer.
    ' Do not modify it using the code editor.
    Friend WithEvents CompanyView1 As CompanySettingsView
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CompanyForm))

        Me.CompanyView1 = New CompanySettingsView
        Me.SuspendLayout()
        '
        'CompanyView1
        '
        Me.CompanyView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CompanyView1.Name = "CompanyView1"
        Me.CompanyView1.TabIndex = 0
        Me.CompanyView1.IsValid = False
        '
        'CompanyForm
        '
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.Name = "FrmCompanyEditView"
        Me.Controls.Add(Me.CompanyView1)
        Me.Text = "Company"
        Me.Controls.SetChildIndex(Me.CompanyView1, 0)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
