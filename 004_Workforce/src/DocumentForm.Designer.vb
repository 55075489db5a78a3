<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DocumentForm
    Inherits RecordFormBase

#Region " Windows Form Designer generated code "

    Friend WithEvents DocumentView1 As DocumentEditView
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

        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DocumentForm))
        Me.DocumentView1 = New DocumentEditView
        Me.SuspendLayout()

        '
        'DocumentView1
        '
        Me.DocumentView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DocumentView1.Name = "DocumentView1"
        Me.DocumentView1.TabIndex = 0
        Me.DocumentView1.IsValid = False
        '
        'DocumentForm
        '
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.Name = "DocumentEditor"
        Me.Controls.Add(Me.DocumentView1)
        Me.Text = "ThePng"
        Me.Controls.SetChildIndex(Me.DocumentView1, 0)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

#End Region

End Class
