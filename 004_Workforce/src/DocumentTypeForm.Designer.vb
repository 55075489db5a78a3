<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DocumentTypeForm
    Inherits RecordFormBase

#Region " Windows Form Designer generated code "

    Friend WithEvents DocumentTypeView1 As DocumentTypeEditView
    Private components As System.ComponentModel.IContainer
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

#End Region

#Region " Component Designer generated code "

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container

        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DocumentTypeForm))
        Me.DocumentTypeView1 = New DocumentTypeEditView
        Me.SuspendLayout()

        '
        'DocumentTypeView1
        '
        Me.DocumentTypeView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DocumentTypeView1.Name = "DocumentTypeView1"
        Me.DocumentTypeView1.TabIndex = 0
        Me.DocumentTypeView1.IsValid = False
        '
        'DocumentTypeForm
        '
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.Name = "DocumentTypeEditor"
        Me.Controls.Add(Me.DocumentTypeView1)
        Me.Text = "ThePng"
        Me.Controls.SetChildIndex(Me.DocumentTypeView1, 0)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

#End Region

End Class
