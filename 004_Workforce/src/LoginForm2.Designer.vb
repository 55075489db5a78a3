<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend NotInheritable Class LoginForm2
   Inherits RecordFormBase

   Friend WithEvents LoginView1 As LoginView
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

   'Required by the Windows Form Designer
   'Do not modify the following code with the code editor. 
#Region " Windows Form Designer generated code "
   <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
      Me.components = New System.ComponentModel.Container
      Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(LoginForm2))
      Me.LoginView1 = New LoginView
      Me.SuspendLayout()
      '
      'LoginView1
      '
      Me.LoginView1.Dock = System.Windows.Forms.DockStyle.Fill
      Me.LoginView1.Name = "LoginView1"
      Me.LoginView1.TabIndex = 0
      Me.LoginView1.IsValid = False
      '
      'LoginForm2
      '
      Me.Font = New System.Drawing.Font("Tahoma", 8.25!)
      Me.Name = "Login"
      Me.Controls.Add(Me.LoginView1)
      Me.Text = "Login"
      Me.Controls.SetChildIndex(Me.LoginView1, 0)
      Me.ResumeLayout(False)
      Me.PerformLayout()

   End Sub
#End Region
End Class
