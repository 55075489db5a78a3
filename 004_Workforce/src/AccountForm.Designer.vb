<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AccountForm
    Inherits RecordFormBase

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
    Friend WithEvents AccountView As AccountDetailView
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AccountForm))
        Me.AccountView = New AccountDetailView
        Me.SuspendLayout()
        '
        'AccountView
        '
        Me.AccountView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.AccountView.Name = "AccountView1"
        Me.AccountView.TabIndex = 0
        Me.AccountView.IsValid = False
        '
        'AccountForm
        '
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.Name = "Account"
        Me.Controls.Add(Me.AccountView)
        Me.Text = "Account"
        Me.Controls.SetChildIndex(Me.AccountView, 0)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
