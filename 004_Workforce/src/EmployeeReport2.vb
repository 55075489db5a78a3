' Builds a one-sheet spreadsheet report of employees with their salary, current-year target, total
' grants and plan. Both constructors name the report and call InitializeColumns, which creates the
' sheet, defines nine columns and keeps the sheet's table in a field. InitializeRows later loads
' the employees through EmployeeFacade and appends one row per employee to that table while a
' progress form is shown. GetTargetDetails and GetTotalGrants supply the derived cells and swallow
' their own errors, returning whatever they hold at that point.
Imports Common
Imports Common.Reports
Imports Framework

Friend Class EmployeeReport2
    Inherits XLReport
    ''' <summary>
    ''' This is the table of the sheet created in InitializeColumns, and InitializeRows adds its
    ''' rows here, so the columns must exist first, which both constructors ensure.
    ''' </summary>
    Dim table As Table
    Public Sub New()
        MyBase.New()
        Name = "Targets Report"
        InitializeColumns()
    End Sub
    ''' <summary>
    ''' The given name becomes the report name only; the sheet and its table are still called
    ''' "Targets Report".
    ''' </summary>
    Public Sub New(ByVal name As String)
        MyBase.New()

        MyBase.Name = name
        InitializeColumns()
    End Sub

    <DebuggerStepThrough()>
    Private Sub InitializeColumns()
        Dim sh As New Sheet
        sh.Name = "Targets Report"
        sh.Table.Name = "Targets Report"
        table = sh.Table

        Dim column As New Column
        column.Name = "Employee ID #"
        column.Index = 1
        column.Width = 125
        table.Columns.Add(column)

        column = New Column
        column.Name = "Employee First Name"
        column.Index = 2
        column.Width = 125
        table.Columns.Add(column)

        column = New Column
        column.Name = "Employee Last Name"
        column.Index = 3
        column.Width = 125
        table.Columns.Add(column)

        column = New Column
        column.Name = "Employee Middle Name"
        column.Index = 4
        column.Width = 125
        table.Columns.Add(column)
        column = New Column
        column.Name = "Employee Salary"
        column.Index = 5
        column.Width = 125
        table.Columns.Add(column)

        column = New Column
        column.Name = "Most Recent Target Value"
        column.Index = 6
        column.Width = 125
        table.Columns.Add(column)

        column = New Column
        column.Name = "Most Recent Target Year"
        column.Index = 7
        column.Width = 125
        table.Columns.Add(column)
        column = New Column
        column.Name = "Employee Grants"
        column.Index = 8
        column.Width = 125
        table.Columns.Add(column)
        column = New Column
        column.Name = "Employee Plan"
        column.Index = 9
        column.Width = 125
        table.Columns.Add(column)

        ' This puts the report's sheet into the workbook, and calling the method a second time
        ' would add another sheet.
        Workbook.Worksheets.Add(sh)
    End Sub

#Region " Initialize Rows "
    Protected Overrides Sub InitializeRows()
        Dim frm As New Framework.Reports.ProgressForm(Me.Name)
        Try

            ' OrderBy is rebuilt from scratch on every call and sorts by last, first, then middle
            ' name, whatever value it held before.
            OrderBy = "Order By "
            OrderBy = OrderBy & Database.Columns.Employee.LastNameColumn & ", "
            OrderBy = OrderBy & Database.Columns.Employee.FirstNameColumn & ", "
            OrderBy = OrderBy & Database.Columns.Employee.MiddleNameColumn

            'Get the data to display
            Dim ef As New Database.EmployeeFacade
            ' The facade puts the condition after its own "SELECT * FROM ... WHERE ". FilterBy is
            ' appended as raw SQL text after " AND ", so it must be a complete Jet condition.
            Dim sql As String = Database.Columns.Employee.EmployeeIDColumn & "<>0 "
            ' With an empty FilterBy the text is the ID condition, two spaces, then the sort
            ' clause, for example "<id column><>0  Order By <last>, <first>, <middle>".
            If FilterBy.Length > 0 Then
                sql = sql & " AND " & FilterBy
            End If
            sql &= " "
            If OrderBy.Length > 0 Then
                sql &= OrderBy
            End If
            Dim lst As List(Of Common.Business.Employee) = ef.GetEmployeeListWhere(sql)

            frm.ProgressIndicator.Minimum = 0
            ' Maximum is the employee count while the loop sets Value to the zero-based index, so
            ' for 3 employees the bar shows 0, 1 and 2, and only the Finally block moves it to 3.
            frm.ProgressIndicator.Maximum = lst.Count
            frm.Show()
            frm.ShowStatus("Preparing Report....", False)
            frm.TopLevel = True
            Dim row As Row = Nothing
            Dim count As Integer = 1
            For count = 0 To lst.Count - 1
                ' An exception in one employee's cells is swallowed, so the loop goes on to the
                ' next employee.
                Try

                    Dim l As Common.Business.Employee = lst(count)
                    row = New Row(count)

                    Dim cell1 As New Cell
                    cell1.Value = l.EmployeeID.ToString
                    cell1.CellType = CellTypeEnum.String
                    row.Cells.Add(cell1)

                    Dim cell2 As New Cell
                    cell2.Value = l.FirstName.ToString
                    cell2.CellType = CellTypeEnum.String
                    row.Cells.Add(cell2)

                    Dim cell3 As New Cell
                    cell3.Value = l.LastName.ToString
                    cell3.CellType = CellTypeEnum.String
                    row.Cells.Add(cell3)

                    Dim cell4 As New Cell
                    cell4.Value = l.MiddleName.ToString
                    cell4.CellType = CellTypeEnum.String
                    row.Cells.Add(cell4)

                    ' Cells are added in column order (ID, three names, salary, target value,
                    ' target year, grants, plan), not in the order their variable names suggest.
                    Dim cell7 As New Cell
                    cell7.Value = l.Salary.ToString
                    cell7.CellType = CellTypeEnum.String
                    row.Cells.Add(cell7)

                    ' Index 0 is the target value and index 1 its year, and when no target matches
                    ' both entries are empty strings.
                    Dim lstDetails As List(Of String) = GetTargetDetails(l)
                    Dim cell8 As New Cell
                    cell8.Value = lstDetails(0)
                    cell8.CellType = CellTypeEnum.String
                    row.Cells.Add(cell8)
                    Dim cell9 As New Cell
                    cell9.Value = lstDetails(1)
                    cell9.CellType = CellTypeEnum.String
                    row.Cells.Add(cell9)

                    Dim cell5 As New Cell
                    ' The total is formatted as currency in the current culture, so grants of 1000
                    ' and 250.5 give 1250.5, shown as "$1,250.50" under en-US.
                    cell5.Value = String.Format("{0:C}", GetTotalGrants(l))
                    cell5.CellType = CellTypeEnum.String
                    row.Cells.Add(cell5)
                    Dim cell6 As New Cell
                    cell6.Value = l.Plan.Name
                    cell6.CellType = CellTypeEnum.String
                    row.Cells.Add(cell6)

                Catch ex As Exception

                End Try
                table.Rows.Add(row)
                frm.ShowStatus("Reading employee information: " & count.ToString & " of ", False)
                frm.ProgressIndicator.Value = count

                frm.Refresh()
                ' DoEvents lets the progress form repaint and respond while this loop runs on the
                ' UI thread.
                Application.DoEvents()
            Next

        Catch ex As Exception
            ' An error outside a single row's cells, such as one from the query, ends the loop and
            ' is shown in an error dialog, and rows already added remain in the table.
            Dim msg As New Framework.Reports.ErrorDialog(ex.Message)
            msg.ShowDialog()
            msg.Dispose()
        Finally
            ' This runs after success or error alike, so the progress form is closed in both
            ' cases.
            frm.ShowStatus("Finished....", False)
            frm.ProgressIndicator.Value = frm.ProgressIndicator.Maximum
            frm.Refresh()
            frm.Hide()
            frm.Close()

        End Try

    End Sub
#End Region

    ''' <summary>
    ''' Returns the value and the year of the first target whose Year equals the current calendar
    ''' year, as strings in that order, with two empty strings when no target matches.
    ''' </summary>
    Private Function GetTargetDetails(ByVal l As Common.Business.Employee) As List(Of String)
        Dim lst As New List(Of String)
        Try
            Dim value As String = ""
            Dim year As String = ""
            lst.Add(value)
            lst.Add(year)
            For Each t As Common.Business.Target In l.Targets
                If t.Year = Now.Year Then
                    ' Clearing first removes the empty defaults, so a match leaves the list
                    ' holding two entries.
                    lst.Clear()
                    year = t.Year.ToString
                    value = t.Value.ToString
                    lst.Add(value)
                    lst.Add(year)
                    Exit For
                End If
            Next
        Catch ex As Exception

        End Try
        Return lst

    End Function

    ''' <summary>
    ''' Sums Value over the employee's grants: an empty list gives 0, and if reading the grants
    ''' fails, the partial sum reached so far is returned.
    ''' </summary>
    Private Function GetTotalGrants(ByVal l As Common.Business.Employee) As Double
        Dim total As Double = 0
        Try
            For Each g As Common.Business.Grant In l.Grants
                total += g.Value
            Next
        Catch ex As Exception

        End Try
        Return total
    End Function


End Class
