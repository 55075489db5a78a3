<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LocationEmployeeChart
	Inherits System.Windows.Forms.UserControl

	'UserControl overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> _
	Protected Overrides Sub Dispose(ByVal disposing As Boolean)
		If disposing AndAlso components IsNot Nothing Then
			components.Dispose()
		End If
		MyBase.Dispose(disposing)
	End Sub

	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer

	Friend WithEvents CustomChart2 As UC_ComboPieChart

	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.  
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
		Me.CustomChart2 = New UC_ComboPieChart
		Me.SuspendLayout()
		'
		'CustomChart2
		'
		Me.CustomChart2.Dock = System.Windows.Forms.DockStyle.Fill
		Me.CustomChart2.Location = New System.Drawing.Point(0, 0)
		Me.CustomChart2.Name = "CustomChart2"
		Me.CustomChart2.SetRandom(True)
		Me.CustomChart2.Size = New System.Drawing.Size(592, 394)
		Me.CustomChart2.TabIndex = 2
		'
		'LocationEmployeeChart
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.Controls.Add(Me.CustomChart2)
		Me.Name = "UC_ComboPieChart1"
		Me.Size = New System.Drawing.Size(592, 394)
		Me.ResumeLayout(False)

	End Sub

End Class
