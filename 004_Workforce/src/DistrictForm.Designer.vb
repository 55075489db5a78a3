<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DistrictForm
    Inherits RecordFormBase

#Region " Windows Form Designer generated code "

    Friend WithEvents DistrictView1 As DistrictView
    Private components As System.ComponentModel.IContainer

#End Region

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

#Region " Component Designer generated code "

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container

        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DistrictForm))
        Me.DistrictView1 = New DistrictView
        Me.SuspendLayout()

        '
        'DistrictView1
        '
        Me.DistrictView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DistrictView1.Name = "DistrictView1"
        Me.DistrictView1.TabIndex = 0
        Me.DistrictView1.IsValid = False
        '
        'DistrictForm
        '
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.Name = "DistrictEditor"
        Me.Controls.Add(Me.DistrictView1)
        Me.Text = "ThePng"
        Me.Controls.SetChildIndex(Me.DistrictView1, 0)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

#End Region

End Class
