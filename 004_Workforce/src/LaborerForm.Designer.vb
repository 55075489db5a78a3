<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend NotInheritable Class LaborerForm
   Inherits RecordFormBase

   Friend WithEvents LaborerView As LaborerForm2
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
      Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(LaborerForm))
      Me.LaborerView = New LaborerForm2
      Me.SuspendLayout()
      '
      'LaborerView
      '
      Me.LaborerView.Dock = System.Windows.Forms.DockStyle.Fill
      Me.LaborerView.Name = "LaborerView1"
      Me.LaborerView.TabIndex = 0
      Me.LaborerView.IsValid = False
      '
      'LaborerForm
      '
      Me.Font = New System.Drawing.Font("Tahoma", 8.25!)
      Me.Name = "Laborer"
      Me.Controls.Add(Me.LaborerView)
      Me.Text = "Laborer"
      Me.Controls.SetChildIndex(Me.LaborerView, 0)
      Me.ResumeLayout(False)
      Me.PerformLayout()

   End Sub
#End Region
End Class
