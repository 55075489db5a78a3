<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend NotInheritable Class CityForm
    Inherits RecordFormBase

    ' NOTE: The following procedure is required by the Windows Form Designer
    ' It can be modified using the Windows Form Designer.
    ' Do not modify it using the code editor.
    Friend WithEvents CityView1 As CityDetailView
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CityForm))

        Me.CityView1 = New CityDetailView
        Me.SuspendLayout()
        '
        'CityView1
        '
        Me.CityView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CityView1.Name = "CityView1"
        Me.CityView1.TabIndex = 0
        Me.CityView1.IsValid = False
        '
        'CityForm
        '
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.Name = "FrmCityEditView"
        Me.Controls.Add(Me.CityView1)
        Me.Text = "City"
        Me.Controls.SetChildIndex(Me.CityView1, 0)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
