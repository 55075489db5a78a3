''' <summary>
''' Builds a single-sheet report of Day records. The constructors add the sheet and its seven
''' columns to the inherited Workbook and keep its table in m_Table. InitializeRows, run later by
''' Generate, appends one row of seven text cells per fetched record to that same table. A progress
''' window tracks the loop and can cancel it, and rows added before a cancel or an error are kept
''' and written.
''' </summary>
Public Class DayReport
    Inherits Common.Reports.XLReport

    ''' <summary>
    ''' Set once by InitializeColumns. InitializeRows adds to it, so the constructor must have run
    ''' before Generate.
    ''' </summary>
    Private m_Table As Common.Reports.Table

    Public Sub New()
        Name = "DayReport"

        InitializeColumns()
    End Sub

    ''' <summary>
    ''' Me. is needed because the parameter hides the inherited Name property.
    ''' </summary>
    Public Sub New(ByVal Name As String)
        Me.Name = Name

        InitializeColumns()
    End Sub

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeColumns()

        Dim sheet As New Common.Reports.Sheet
        Dim column As Common.Reports.Column

        sheet.Name = "Day"
        sheet.Table.Name = "Day"

        m_Table = sheet.Table

        column = New Common.Reports.Column
        column.Name = "Day"
        column.Index = 1
        column.Width = 125
        m_Table.Columns.Add(column)

        column = New Common.Reports.Column
        column.Name = "Employee"
        column.Index = 2
        column.Width = 125
        m_Table.Columns.Add(column)

        column = New Common.Reports.Column
        column.Name = "Overtime"
        column.Index = 3
        column.Width = 125
        m_Table.Columns.Add(column)

        column = New Common.Reports.Column
        column.Name = "Status"
        column.Index = 4
        column.Width = 125
        m_Table.Columns.Add(column)

        column = New Common.Reports.Column
        column.Name = "Value"
        column.Index = 5
        column.Width = 125
        m_Table.Columns.Add(column)

        column = New Common.Reports.Column
        ' A second Day header: the sixth cell added goes under it and holds WeekDay, while the
        ' first column holds DayID.
        column.Name = "Day"
        column.Index = 6
        column.Width = 125
        m_Table.Columns.Add(column)

        column = New Common.Reports.Column
        column.Name = "Week"
        column.Index = 7
        column.Width = 125
        m_Table.Columns.Add(column)

        Workbook.Worksheets.Add(sheet)

    End Sub

    Protected Overrides Sub InitializeRows()

        Dim frmProgress As New ProgressForm(Name)
        Dim frmMessage As ErrorDialog


        Dim facade As Database.DayFacade


        Dim index As Int32
        Dim items As Generic.List(Of Common.Business.Day)

        Dim row As Common.Reports.Row

        Dim select_ As String

        Dim item As Common.Business.Day


        Try

            facade = New Database.DayFacade

            ' Example: FilterBy "[Overtime]=1" and OrderBy "ORDER BY [DayID]" give "[DayID]<>0
            ' AND [Overtime]=1 ORDER BY [DayID]". With both empty, only the ID condition remains.
            select_ = "[DayID]<>0 "

            If FilterBy.Length > 0 Then
                select_ &= " AND " & FilterBy
            End If

            select_ &= " "

            If OrderBy.Length > 0 Then
                select_ &= OrderBy
            End If


            items = facade.GetDayListWhere(select_)


            frmProgress.ProgressIndicator.Minimum = 0
            frmProgress.ProgressIndicator.Maximum = items.Count

            frmProgress.Show()
            frmProgress.ShowStatus("Initializing Worksheet(s)...", False)
            frmProgress.TopLevel = True

            row = Nothing

            For index = 0 To items.Count() - 1

                ' Exit Sub still runs Finally, and the rows added so far stay in the table, so
                ' Generate writes a partial report.
                If frmProgress.IsCancelRequested() Then
                    Exit Sub
                End If

                row = New Common.Reports.Row(index)

                ' If a cell throws, for example when Employee is present but its Name is Nothing,
                ' the error is dropped. The row is still added with only the cells built before
                ' the failure, so its later columns stay empty.
                Try

                    item = items.Item(index)

                    Dim cell_DayID As New Common.Reports.Cell
                    cell_DayID.Value = item.DayID.ToString()
                    cell_DayID.CellType = Common.Reports.CellTypeEnum.String
                    row.Cells.Add(cell_DayID)

                    Dim cell_Employee As New Common.Reports.Cell
                    ' ?. gives Nothing when Employee is Nothing, and WriteWorkbook writes that as
                    ' an empty cell.
                    cell_Employee.Value = item.Employee?.Name.ToString()
                    cell_Employee.CellType = Common.Reports.CellTypeEnum.String
                    row.Cells.Add(cell_Employee)

                    Dim cell_Overtime As New Common.Reports.Cell
                    cell_Overtime.Value = item.Overtime.ToString()
                    cell_Overtime.CellType = Common.Reports.CellTypeEnum.String
                    row.Cells.Add(cell_Overtime)

                    Dim cell_Status As New Common.Reports.Cell
                    cell_Status.Value = item.Status?.Name.ToString()
                    cell_Status.CellType = Common.Reports.CellTypeEnum.String
                    row.Cells.Add(cell_Status)

                    Dim cell_Value As New Common.Reports.Cell
                    cell_Value.Value = item.Value.ToString()
                    cell_Value.CellType = Common.Reports.CellTypeEnum.String
                    row.Cells.Add(cell_Value)

                    Dim cell_WeekDay As New Common.Reports.Cell
                    cell_WeekDay.Value = item.WeekDay?.Name.ToString()
                    cell_WeekDay.CellType = Common.Reports.CellTypeEnum.String
                    row.Cells.Add(cell_WeekDay)

                    Dim cell_Week As New Common.Reports.Cell
                    cell_Week.Value = item.Week?.Name.ToString()
                    cell_Week.CellType = Common.Reports.CellTypeEnum.String
                    row.Cells.Add(cell_Week)

                Catch ex As Exception

                End Try

                m_Table.Rows.Add(row)

                ' index is zero-based, so after the first record the text reads "(0) Row(s)
                ' added".
                frmProgress.ShowStatus("Adding rows... (" & index.ToString() & ") Row(s) added", False)
                ' Inside the loop the bar peaks at Maximum minus one, for example 9 of 10; Finally
                ' sets it full.
                frmProgress.ProgressIndicator.Value = index
                frmProgress.Refresh()

                ' Lets the progress window repaint and handle input between records.
                System.Windows.Forms.Application.DoEvents()

            Next


        Catch ex As Exception

            ' A failed query or any other error outside the per-record Try lands here. The method
            ' then returns normally, so Generate still writes the header row and any rows already
            ' added.
            frmMessage = New ErrorDialog(ex.Message)
            frmMessage.ShowDialog()

        Finally
            frmProgress.ShowStatus("Done", False)
            frmProgress.ProgressIndicator.Value = frmProgress.ProgressIndicator.Maximum
            frmProgress.Refresh()
            frmProgress.Hide()
            frmProgress.Close()

        End Try

    End Sub
End Class
