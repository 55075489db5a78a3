<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EmployeeStatusChart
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

	Friend WithEvents CustomChart1 As UC_ComboPieChart

	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.  
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
		Me.CustomChart1 = New UC_ComboPieChart
		Me.SuspendLayout()
		'
		'CustomChart1
		'
		Me.CustomChart1.Dock = System.Windows.Forms.DockStyle.Fill
		Me.CustomChart1.Location = New System.Drawing.Point(0, 0)
		Me.CustomChart1.Name = "CustomChart1"
		Me.CustomChart1.SetRandom(True)
		Me.CustomChart1.Size = New System.Drawing.Size(592, 394)
		Me.CustomChart1.TabIndex = 2
		'
		'EmployeeStatusChart
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.Controls.Add(Me.CustomChart1)
		Me.Name = "UC_ComboPieChart2"
		Me.Size = New System.Drawing.Size(592, 394)
		Me.ResumeLayout(False)

	End Sub

End Class
