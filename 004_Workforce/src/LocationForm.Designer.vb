<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend NotInheritable Class LocationForm
   Inherits RecordFormBase

   Friend WithEvents LocationView As LocationDetailView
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
      Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(LocationForm))
      Me.LocationView = New LocationDetailView
      Me.SuspendLayout()
      '
      'LocationView
      '
      Me.LocationView.Dock = System.Windows.Forms.DockStyle.Fill
      Me.LocationView.Name = "LocationView1"
      Me.LocationView.TabIndex = 0
      Me.LocationView.IsValid = False
      '
      'LocationForm
      '
      Me.Font = New System.Drawing.Font("Tahoma", 8.25!)
      Me.Name = "Location"
      Me.Controls.Add(Me.LocationView)
      Me.Text = "Location"
      Me.Controls.SetChildIndex(Me.LocationView, 0)
      Me.ResumeLayout(False)
      Me.PerformLayout()

   End Sub
#End Region
End Class
