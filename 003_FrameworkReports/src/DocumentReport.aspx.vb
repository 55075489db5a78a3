Public Class DocumentReport
    Inherits DratetixEBC.Common.Reports.XLReport

    Private m_Table As DratetixEBC.Common.Reports.Table

    Public Sub New()
        Name = "DocumentReport"

        InitializeColumns()
    End Sub

    Public Sub New(ByVal Name As String)
        Me.Name = Name

        InitializeColumns()
    End Sub

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeColumns()

        Dim sheet As New DratetixEBC.Common.Reports.Sheet
        Dim column As DratetixEBC.Common.Reports.Column

        sheet.Name = "Document"
        sheet.Table.Name = "Document"

        m_Table = sheet.Table

        column = New DratetixEBC.Common.Reports.Column
        column.Name = "Name"
        column.Index = 1
        column.Width = 125
        m_Table.Columns.Add(column)

        column = New DratetixEBC.Common.Reports.Column
        column.Name = "Expiration Date"
        column.Index = 2
        column.Width = 125
        m_Table.Columns.Add(column)

        column = New DratetixEBC.Common.Reports.Column
        column.Name = "Number"
        column.Index = 3
        column.Width = 125
        m_Table.Columns.Add(column)

        column = New DratetixEBC.Common.Reports.Column
        column.Name = "Comments"
        column.Index = 4
        column.Width = 125
        m_Table.Columns.Add(column)

        column = New DratetixEBC.Common.Reports.Column
        column.Name = "Document"
        column.Index = 5
        column.Width = 125
        m_Table.Columns.Add(column)

        column = New DratetixEBC.Common.Reports.Column
        column.Name = "Document Type"
        column.Index = 6
        column.Width = 125
        m_Table.Columns.Add(column)

        column = New DratetixEBC.Common.Reports.Column
        column.Name = "Employee"
        column.Index = 7
        column.Width = 125
        m_Table.Columns.Add(column)

        column = New DratetixEBC.Common.Reports.Column
        column.Name = "File U R L"
        column.Index = 8
        column.Width = 125
        m_Table.Columns.Add(column)

        column = New DratetixEBC.Common.Reports.Column
        column.Name = "Is Valid"
        column.Index = 9
        column.Width = 125
        m_Table.Columns.Add(column)

        column = New DratetixEBC.Common.Reports.Column
        column.Name = "Is Void"
        column.Index = 10
        column.Width = 125
        m_Table.Columns.Add(column)

        Workbook.Worksheets.Add(sheet)

    End Sub

    Protected Overrides Sub InitializeRows()

        Dim frmProgress As New FrmProgress(Name)
        Dim frmMessage As FrmMessage


        Dim facade As Database.DocumentFacade


        Dim index As Int32
        Dim items As Generic.List(Of Common.Business.Document)

        Dim row As DratetixEBC.Common.Reports.Row

        Dim select_ As String

        Dim item As Common.Business.Document


        Try

            facade = New Database.DocumentFacade

            select_ = "[DocumentID]<>0 "

            If FilterBy.Length > 0 Then
                select_ &= " AND " & FilterBy
            End If

            select_ &= " "

            If OrderBy.Length > 0 Then
                select_ &= OrderBy
            End If


            items = facade.GetDocumentListWhere(select_)


            frmProgress.Progress.Minimum = 0
            frmProgress.Progress.Maximum = items.Count

            frmProgress.Show()
            frmProgress.ShowMessage("Initializing Worksheet(s)...", False)
            frmProgress.TopLevel = True

            row = Nothing

            For index = 0 To items.Count() - 1

                If frmProgress.Escape Then
                    Exit Sub
                End If

                row = New DratetixEBC.Common.Reports.Row(index)

                Try

                    item = items.Item(index)

                    Dim cell_Name As New DratetixEBC.Common.Reports.Cell
                    cell_Name.Value = item.Name.ToString()
                    cell_Name.CellType = DratetixEBC.Common.Reports.CellTypeEnum.String
                    row.Cells.Add(cell_Name)

                    Dim cell_ExpirationDate As New DratetixEBC.Common.Reports.Cell
                    cell_ExpirationDate.Value = item.ExpirationDate.ToString()
                    cell_ExpirationDate.CellType = DratetixEBC.Common.Reports.CellTypeEnum.String
                    row.Cells.Add(cell_ExpirationDate)

                    Dim cell_Number As New DratetixEBC.Common.Reports.Cell
                    cell_Number.Value = item.Number.ToString()
                    cell_Number.CellType = DratetixEBC.Common.Reports.CellTypeEnum.String
                    row.Cells.Add(cell_Number)

                    Dim cell_Comments As New DratetixEBC.Common.Reports.Cell
                    cell_Comments.Value = item.Comments.ToString()
                    cell_Comments.CellType = DratetixEBC.Common.Reports.CellTypeEnum.String
                    row.Cells.Add(cell_Comments)

                    Dim cell_DocumentID As New DratetixEBC.Common.Reports.Cell
                    cell_DocumentID.Value = item.DocumentID.ToString()
                    cell_DocumentID.CellType = DratetixEBC.Common.Reports.CellTypeEnum.String
                    row.Cells.Add(cell_DocumentID)

                    Dim cell_DocumentType As New DratetixEBC.Common.Reports.Cell
                    cell_DocumentType.Value = item.DocumentType.Name.ToString()
                    cell_DocumentType.CellType = DratetixEBC.Common.Reports.CellTypeEnum.String
                    row.Cells.Add(cell_DocumentType)

                    Dim cell_Employee As New DratetixEBC.Common.Reports.Cell
                    cell_Employee.Value = item.Employee.Name.ToString()
                    cell_Employee.CellType = DratetixEBC.Common.Reports.CellTypeEnum.String
                    row.Cells.Add(cell_Employee)

                    Dim cell_FileURL As New DratetixEBC.Common.Reports.Cell
                    cell_FileURL.Value = item.FileURL.ToString()
                    cell_FileURL.CellType = DratetixEBC.Common.Reports.CellTypeEnum.String
                    row.Cells.Add(cell_FileURL)

                    Dim cell_IsValid As New DratetixEBC.Common.Reports.Cell
                    cell_IsValid.Value = item.IsValid.ToString()
                    cell_IsValid.CellType = DratetixEBC.Common.Reports.CellTypeEnum.String
                    row.Cells.Add(cell_IsValid)

                    Dim cell_IsVoid As New DratetixEBC.Common.Reports.Cell
                    cell_IsVoid.Value = item.IsVoid.ToString()
                    cell_IsVoid.CellType = DratetixEBC.Common.Reports.CellTypeEnum.String
                    row.Cells.Add(cell_IsVoid)

                Catch ex As Exception

                End Try

                m_Table.Rows.Add(row)

                frmProgress.ShowMessage("Adding rows... (" & index.ToString() & ") Row(s) added", False)
                frmProgress.Progress.Value = index
                frmProgress.Refresh()

                System.Windows.Forms.Application.DoEvents()

            Next


        Catch ex As Exception

            frmMessage = New FrmMessage(ex.Message)
            frmMessage.ShowDialog()

        Finally
            frmProgress.ShowMessage("Done", False)
            frmProgress.Progress.Value = frmProgress.Progress.Maximum
            frmProgress.Refresh()
            frmProgress.Hide()
            frmProgress.Close()

        End Try

    End Sub
End Class
