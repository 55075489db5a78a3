Imports Common.Business

Friend NotInheritable Class LocationEmployeeChart

	Public Sub New()

		' This call is required by the Windows Form Designer.
		InitializeComponent()

		' Add any initialization after the InitializeComponent() call.

	End Sub

	Private Delegate Sub LoadLocationsDelegate()

	''' <summary>
	''' The load is only queued here. BeginInvoke runs it on the UI thread once the Load handler has
	''' returned.
	''' </summary>
	Private Sub UserControl_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
		BeginInvoke(New LoadLocationsDelegate(AddressOf FillLocationChart))
	End Sub

	Private Sub FillLocationChart()
		Try

			Dim lf As Database.LocationFacade = New Database.LocationFacade
			Dim listLocations As List(Of Location) = lf.GetAllLocations
			Dim locationName As String
			Dim iEmployees As Integer

			' The chart is cleared first so a repeated load replaces the slices. Each location
			' adds one slice, including locations with zero employees.
			Me.CustomChart2.GetChartData().Clear()
			' loop through locations
			For Each currentLocation As Location In listLocations
				locationName = currentLocation.Name
				iEmployees = 0

				' add employees per location
				iEmployees = currentLocation.Employees.Count
				Me.CustomChart2.AddChartValue(locationName, iEmployees)
			Next
		Catch ex As Exception
			System.Windows.Forms.MessageBox.Show(ex.Message, Me.Text, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
		End Try
	End Sub

End Class
