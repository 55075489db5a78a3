<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend NotInheritable Class LogForm
   Inherits RecordFormBase

   Friend WithEvents LogView As LogEditorView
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
      Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(LogForm))
      Me.LogView = New LogEditorView
      Me.SuspendLayout()
      '
      'LogView
      '
      Me.LogView.Dock = System.Windows.Forms.DockStyle.Fill
      Me.LogView.Name = "LogView1"
      Me.LogView.TabIndex = 0
      Me.LogView.IsValid = False
      '
      'LogForm
      '
      Me.Font = New System.Drawing.Font("Tahoma", 8.25!)
      Me.Name = "Log"
      Me.Controls.Add(Me.LogView)
      Me.Text = "Log"
      Me.Controls.SetChildIndex(Me.LogView, 0)
      Me.ResumeLayout(False)
      Me.PerformLayout()

   End Sub
#End Region
End Class
