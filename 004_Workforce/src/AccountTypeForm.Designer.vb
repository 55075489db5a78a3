<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AccountTypeForm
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
    Friend WithEvents AccountTypeView As AccountTypeDetailView
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AccountTypeForm))
        Me.AccountTypeView = New AccountTypeDetailView
        Me.SuspendLayout()
        '
        'AccountTypeView
        '
        Me.AccountTypeView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.AccountTypeView.Name = "AccountTypeView1"
        Me.AccountTypeView.TabIndex = 0
        Me.AccountTypeView.IsValid = False
        '
        'AccountTypeForm
        '
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.Name = "AccountType"
        Me.Controls.Add(Me.AccountTypeView)
        Me.Text = "AccountType"
        Me.Controls.SetChildIndex(Me.AccountTypeView, 0)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
