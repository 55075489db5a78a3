''' <summary>
''' Builds a single-sheet report of Department records. The constructors add the Department sheet
''' with five columns and keep its table in m_Table. InitializeRows later fills that table with one
''' row of five text cells per record fetched through DepartmentFacade. The loop can be cancelled
''' from the progress window. Generate writes the rows already added, or only the header after a
''' failed query.
''' </summary>
Public Class DepartmentReport
    Inherits Common.Reports.XLReport

    ''' <summary>
    ''' Shared by both methods: InitializeColumns sets it and InitializeRows appends to it.
    ''' </summary>
    Private m_Table As Common.Reports.Table

    Public Sub New()
        Name = "DepartmentReport"

        InitializeColumns()
    End Sub

    ''' <summary>
    ''' The parameter hides the inherited Name property, so Me. is what reaches the property.
    ''' </summary>
    Public Sub New(ByVal Name As String)
        Me.Name = Name

        InitializeColumns()
    End Sub

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeColumns()

        Dim sheet As New Common.Reports.Sheet
        Dim column As Common.Reports.Column

        sheet.Name = "Department"
        sheet.Table.Name = "Department"

        m_Table = sheet.Table

        column = New Common.Reports.Column
        column.Name = "Name"
        column.Index = 1
        column.Width = 125
        m_Table.Columns.Add(column)

        column = New Common.Reports.Column
        ' Cells go under headers by position, so this column shows DepartmentID while the first
        ' column shows Name.
        column.Name = "Department"
        column.Index = 2
        column.Width = 125
        m_Table.Columns.Add(column)

        column = New Common.Reports.Column
        column.Name = "Description"
        column.Index = 3
        column.Width = 125
        m_Table.Columns.Add(column)

        column = New Common.Reports.Column
        column.Name = "Location"
        column.Index = 4
        column.Width = 125
        m_Table.Columns.Add(column)

        column = New Common.Reports.Column
        column.Name = "Parent"
        column.Index = 5
        column.Width = 125
        m_Table.Columns.Add(column)

        Workbook.Worksheets.Add(sheet)

    End Sub

    Protected Overrides Sub InitializeRows()

        Dim frmProgress As New ProgressForm(Name)
        Dim frmMessage As ErrorDialog


        Dim facade As Database.DepartmentFacade


        Dim index As Int32
        Dim items As Generic.List(Of Common.Business.Department)

        Dim row As Common.Reports.Row

        Dim select_ As String

        Dim item As Common.Business.Department


        Try

            facade = New Database.DepartmentFacade

            ' With FilterBy "[Location]=3" and an empty OrderBy the result is "[DepartmentID]<>0
            ' AND [Location]=3 ". The added space keeps any ORDER BY clear of the condition.
            select_ = "[DepartmentID]<>0 "

            If FilterBy.Length > 0 Then
                select_ &= " AND " & FilterBy
            End If

            select_ &= " "

            If OrderBy.Length > 0 Then
                select_ &= OrderBy
            End If


            items = facade.GetDepartmentListWhere(select_)


            frmProgress.ProgressIndicator.Minimum = 0
            frmProgress.ProgressIndicator.Maximum = items.Count

            frmProgress.Show()
            frmProgress.ShowStatus("Initializing Worksheet(s)...", False)
            frmProgress.TopLevel = True

            row = Nothing

            For index = 0 To items.Count() - 1

                ' Leaving here still runs Finally, and the rows added so far remain for Generate
                ' to write.
                If frmProgress.IsCancelRequested() Then
                    Exit Sub
                End If

                row = New Common.Reports.Row(index)

                ' An exception in any cell is swallowed, and the row is still added with the cells
                ' made before it.
                Try

                    item = items.Item(index)

                    Dim cell_Name As New Common.Reports.Cell
                    ' Name has no ?. guard, so if it is Nothing this throws and the row is added
                    ' with no cells.
                    cell_Name.Value = item.Name.ToString()
                    cell_Name.CellType = Common.Reports.CellTypeEnum.String
                    row.Cells.Add(cell_Name)

                    Dim cell_DepartmentID As New Common.Reports.Cell
                    cell_DepartmentID.Value = item.DepartmentID.ToString()
                    cell_DepartmentID.CellType = Common.Reports.CellTypeEnum.String
                    row.Cells.Add(cell_DepartmentID)

                    Dim cell_Description As New Common.Reports.Cell
                    cell_Description.Value = item.Description.ToString()
                    cell_Description.CellType = Common.Reports.CellTypeEnum.String
                    row.Cells.Add(cell_Description)

                    Dim cell_Location As New Common.Reports.Cell
                    ' Location and Parent use ?., so a missing reference leaves the cell Nothing,
                    ' which is written as empty text.
                    cell_Location.Value = item.Location?.Name.ToString()
                    cell_Location.CellType = Common.Reports.CellTypeEnum.String
                    row.Cells.Add(cell_Location)

                    Dim cell_Parent As New Common.Reports.Cell
                    cell_Parent.Value = item.Parent?.Name.ToString()
                    cell_Parent.CellType = Common.Reports.CellTypeEnum.String
                    row.Cells.Add(cell_Parent)

                Catch ex As Exception

                End Try

                m_Table.Rows.Add(row)

                frmProgress.ShowStatus("Adding rows... (" & index.ToString() & ") Row(s) added", False)
                ' The index is zero-based: with 10 records the bar goes from 0 to 9 here, and
                ' Finally moves it to 10.
                frmProgress.ProgressIndicator.Value = index
                frmProgress.Refresh()

                System.Windows.Forms.Application.DoEvents()

            Next


        Catch ex As Exception

            frmMessage = New ErrorDialog(ex.Message)
            ' The dialog is modal, so the Finally block closes the progress window only after the
            ' dialog is dismissed.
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
