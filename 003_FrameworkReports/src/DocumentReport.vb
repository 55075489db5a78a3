''' <summary>
''' Builds a single-sheet report of Document records with ten text columns. The constructors create
''' the Document sheet and keep its table in m_Table. InitializeRows, invoked by Generate, queries
''' DocumentFacade with a condition built from FilterBy and OrderBy and turns each record into one
''' row whose cells follow the column order. A progress window counts the rows and can cancel. After
''' a cancel, a skipped cell or a failed query, the rows already in the table are still written.
''' </summary>
Public Class DocumentReport
    Inherits Common.Reports.XLReport

    ''' <summary>
    ''' Assigned in InitializeColumns and appended to in InitializeRows, so both act on the same
    ''' table the Workbook holds.
    ''' </summary>
    Private m_Table As Common.Reports.Table

    Public Sub New()
        Name = "DocumentReport"

        InitializeColumns()
    End Sub

    ''' <summary>
    ''' Without Me. the assignment would target the parameter, which hides the inherited Name
    ''' property.
    ''' </summary>
    Public Sub New(ByVal Name As String)
        Me.Name = Name

        InitializeColumns()
    End Sub

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeColumns()

        Dim sheet As New Common.Reports.Sheet
        Dim column As Common.Reports.Column

        sheet.Name = "Document"
        sheet.Table.Name = "Document"

        m_Table = sheet.Table

        column = New Common.Reports.Column
        column.Name = "Name"
        column.Index = 1
        column.Width = 125
        m_Table.Columns.Add(column)

        column = New Common.Reports.Column
        column.Name = "Expiration Date"
        column.Index = 2
        column.Width = 125
        m_Table.Columns.Add(column)

        column = New Common.Reports.Column
        column.Name = "Number"
        column.Index = 3
        column.Width = 125
        m_Table.Columns.Add(column)

        column = New Common.Reports.Column
        column.Name = "Comments"
        column.Index = 4
        column.Width = 125
        m_Table.Columns.Add(column)

        column = New Common.Reports.Column
        ' By position, this column gets DocumentID, the fifth cell added.
        column.Name = "Document"
        column.Index = 5
        column.Width = 125
        m_Table.Columns.Add(column)

        column = New Common.Reports.Column
        column.Name = "Document Type"
        column.Index = 6
        column.Width = 125
        m_Table.Columns.Add(column)

        column = New Common.Reports.Column
        column.Name = "Employee"
        column.Index = 7
        column.Width = 125
        m_Table.Columns.Add(column)

        column = New Common.Reports.Column
        ' This is header text only; the cell under it is FileURL.
        column.Name = "File U R L"
        column.Index = 8
        column.Width = 125
        m_Table.Columns.Add(column)

        column = New Common.Reports.Column
        column.Name = "Is Valid"
        column.Index = 9
        column.Width = 125
        m_Table.Columns.Add(column)

        column = New Common.Reports.Column
        column.Name = "Is Void"
        column.Index = 10
        column.Width = 125
        m_Table.Columns.Add(column)

        Workbook.Worksheets.Add(sheet)

    End Sub

    Protected Overrides Sub InitializeRows()

        Dim frmProgress As New ProgressForm(Name)
        Dim frmMessage As ErrorDialog


        Dim facade As Database.DocumentFacade


        Dim index As Int32
        Dim items As Generic.List(Of Common.Business.Document)

        Dim row As Common.Reports.Row

        Dim select_ As String

        Dim item As Common.Business.Document


        Try

            facade = New Database.DocumentFacade

            ' Example: FilterBy "[IsVoid]=0" and OrderBy "ORDER BY [Number]" give "[DocumentID]<>0
            ' AND [IsVoid]=0 ORDER BY [Number]".
            select_ = "[DocumentID]<>0 "

            If FilterBy.Length > 0 Then
                select_ &= " AND " & FilterBy
            End If

            select_ &= " "

            If OrderBy.Length > 0 Then
                select_ &= OrderBy
            End If


            items = facade.GetDocumentListWhere(select_)


            frmProgress.ProgressIndicator.Minimum = 0
            frmProgress.ProgressIndicator.Maximum = items.Count

            frmProgress.Show()
            frmProgress.ShowStatus("Initializing Worksheet(s)...", False)
            frmProgress.TopLevel = True

            row = Nothing

            For index = 0 To items.Count() - 1

                ' Exit Sub runs Finally first; the rows added so far stay, and Generate writes
                ' them.
                If frmProgress.IsCancelRequested() Then
                    Exit Sub
                End If

                row = New Common.Reports.Row(index)

                ' Any exception while building cells is dropped. The row is added with only the
                ' cells made before it, so its remaining columns stay empty.
                Try

                    item = items.Item(index)

                    Dim cell_Name As New Common.Reports.Cell
                    ' Name, Comments and FileURL have no ?. guard, so a Nothing value in one of
                    ' them throws and cuts the row short there.
                    cell_Name.Value = item.Name.ToString()
                    cell_Name.CellType = Common.Reports.CellTypeEnum.String
                    row.Cells.Add(cell_Name)

                    Dim cell_ExpirationDate As New Common.Reports.Cell
                    ' The value is converted to text here, so the workbook receives whatever
                    ' format ToString produces for it.
                    cell_ExpirationDate.Value = item.ExpirationDate.ToString()
                    cell_ExpirationDate.CellType = Common.Reports.CellTypeEnum.String
                    row.Cells.Add(cell_ExpirationDate)

                    Dim cell_Number As New Common.Reports.Cell
                    cell_Number.Value = item.Number.ToString()
                    cell_Number.CellType = Common.Reports.CellTypeEnum.String
                    row.Cells.Add(cell_Number)

                    Dim cell_Comments As New Common.Reports.Cell
                    cell_Comments.Value = item.Comments.ToString()
                    cell_Comments.CellType = Common.Reports.CellTypeEnum.String
                    row.Cells.Add(cell_Comments)

                    Dim cell_DocumentID As New Common.Reports.Cell
                    cell_DocumentID.Value = item.DocumentID.ToString()
                    cell_DocumentID.CellType = Common.Reports.CellTypeEnum.String
                    row.Cells.Add(cell_DocumentID)

                    Dim cell_DocumentType As New Common.Reports.Cell
                    ' DocumentType and Employee use ?., so a missing reference gives Nothing,
                    ' which is written as an empty cell.
                    cell_DocumentType.Value = item.DocumentType?.Name.ToString()
                    cell_DocumentType.CellType = Common.Reports.CellTypeEnum.String
                    row.Cells.Add(cell_DocumentType)

                    Dim cell_Employee As New Common.Reports.Cell
                    cell_Employee.Value = item.Employee?.Name.ToString()
                    cell_Employee.CellType = Common.Reports.CellTypeEnum.String
                    row.Cells.Add(cell_Employee)

                    Dim cell_FileURL As New Common.Reports.Cell
                    cell_FileURL.Value = item.FileURL.ToString()
                    cell_FileURL.CellType = Common.Reports.CellTypeEnum.String
                    row.Cells.Add(cell_FileURL)

                    Dim cell_IsValid As New Common.Reports.Cell
                    cell_IsValid.Value = item.IsValid.ToString()
                    cell_IsValid.CellType = Common.Reports.CellTypeEnum.String
                    row.Cells.Add(cell_IsValid)

                    Dim cell_IsVoid As New Common.Reports.Cell
                    cell_IsVoid.Value = item.IsVoid.ToString()
                    cell_IsVoid.CellType = Common.Reports.CellTypeEnum.String
                    row.Cells.Add(cell_IsVoid)

                Catch ex As Exception

                End Try

                m_Table.Rows.Add(row)

                ' Shows the zero-based index: after 5 records the text reads "(4) Row(s) added".
                frmProgress.ShowStatus("Adding rows... (" & index.ToString() & ") Row(s) added", False)
                ' The bar never reaches Maximum inside the loop; the Finally block sets it there.
                frmProgress.ProgressIndicator.Value = index
                frmProgress.Refresh()

                ' Processes pending window messages so the progress window repaints and handles
                ' input between records.
                System.Windows.Forms.Application.DoEvents()

            Next


        Catch ex As Exception

            ' Reached when the facade or the query fails. InitializeRows still returns normally,
            ' so Generate writes the header and any rows already added.
            frmMessage = New ErrorDialog(ex.Message)
            frmMessage.ShowDialog()

        Finally
            ' Runs on normal end, cancel or error, so the progress window is closed in every case.
            frmProgress.ShowStatus("Done", False)
            frmProgress.ProgressIndicator.Value = frmProgress.ProgressIndicator.Maximum
            frmProgress.Refresh()
            frmProgress.Hide()
            frmProgress.Close()

        End Try

    End Sub
End Class
