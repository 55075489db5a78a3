''' <summary>
''' The employee table's name, for the queries the reports build themselves (EmployeeReport2).
''' </summary>
Friend NotInheritable Class EmployeeColumns

    ''' <summary>
    ''' As the data access objects write it.
    ''' </summary>
    Public Const TableName As String = "[Employees]"

    Private Sub New()
    End Sub

End Class
