<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UserForm
    Inherits RecordFormBase

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso Not Me.components Is Nothing Then
            Me.components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub


    ' Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer


    ' NOTE: The following procedure is required by the Windows Form Designer
    ' It can be modified using the Windows Form Designer.  
    ' Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(UserForm))
        Me.UserView = New UserDetailView
        Me.SuspendLayout()
        '
        'UserView1
        '
        Me.UserView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UserView.Name = "UserView1"
        Me.UserView.TabIndex = 0
        Me.UserView.IsValid = False
        '
        'frmUser
        '
        Me.Font = New System.Drawing.Font("Arial", 8.25!)
        Me.Name = "frmUser"
        Me.Controls.Add(Me.UserView)
        Me.Text = "Subject"
        Me.Controls.SetChildIndex(Me.UserView, 0)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents UserView As UserDetailView

End Class
