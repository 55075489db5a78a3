''' <summary>
''' On load it calls PaintWatt(True) on CustomChart1, then queues ShowCodeChart with BeginInvoke so
''' the fill runs after the load handler returns. ShowCodeChart clears the chart, loads employees
''' whose ID is at least zero, and adds one value per code from 1 to 13. Each value is the number of
''' loaded rows with that code. Either step shows any exception in a message box titled with the
''' form's text.
''' </summary>
Friend NotInheritable Class EmployeeStatusChart
	Public Sub New()
		' This call is required by the Windows Form Designer.
		InitializeComponent()

		' Add any initialization after the InitializeComponent() call.

	End Sub

	Private Delegate Sub LoadStatusDelegate()

	Private Sub Load_Handler(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
		Try
			Me.CustomChart1.PaintWatt(True)
			BeginInvoke(New LoadStatusDelegate(AddressOf ShowCodeChart))
		Catch ex As Exception
			System.Windows.Forms.MessageBox.Show(ex.Message, Me.Text, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
		End Try
	End Sub

	Private Sub ShowCodeChart()
		Try
			' clear chart before starting
			Me.CustomChart1.GetChartData().Clear()

			Dim empTable As Schema.EmployeeTable
			Dim _employeeFacade As Database.EmployeeFacade = New Database.EmployeeFacade()

			Dim sqlString As String = Database.Columns.Employee.EmployeeID & ">=0"
			empTable = _employeeFacade.GetEmployeeTableWhere(sqlString)
			Dim total As Integer = empTable.Rows.Count

			For iFieldIndex As Integer = 1 To 13
				Dim columnName As String = Database.Columns.Employee.CodeIDColumn & "=" & iFieldIndex.ToString

				' count employees with this code
				Dim employeeCount As Integer = empTable.Select(columnName).Length

				Dim chartKey As String = String.Empty

				' With more than 10 employees, any code held by 15 or fewer gets an empty key but
				' keeps its count. For example, total 40 and 12 on code 3 adds ("", 12). At 10 or
				' fewer employees every code is named.
				If total > 10 Then
					If employeeCount > 15 Then
						chartKey = CodeItem.GetCodeName(iFieldIndex)
					End If
				Else
					chartKey = CodeItem.GetCodeName(iFieldIndex)
				End If

				Me.CustomChart1.AddChartValue(chartKey, employeeCount)
			Next

		Catch ex As Exception
			System.Windows.Forms.MessageBox.Show(ex.Message, Me.Text, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
		End Try
	End Sub

End Class
