Public Class DistrictReport
    Inherits DratetixEBC.Common.Reports.XLReport

    Private m_Table As DratetixEBC.Common.Reports.Table

    Public Sub New()
        Name = "DistrictReport"

        InitializeColumns()
    End Sub

    Public Sub New(ByVal Name As String)
        Me.Name = Name

        InitializeColumns()
    End Sub

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeColumns()

        Dim sheet As New DratetixEBC.Common.Reports.Sheet
        Dim column As DratetixEBC.Common.Reports.Column

        sheet.Name = "District"
        sheet.Table.Name = "District"

        m_Table = sheet.Table

        column = New DratetixEBC.Common.Reports.Column
        column.Name = "Name"
        column.Index = 1
        column.Width = 125
        m_Table.Columns.Add(column)

        column = New DratetixEBC.Common.Reports.Column
        column.Name = "Short Name"
        column.Index = 2
        column.Width = 125
        m_Table.Columns.Add(column)

        column = New DratetixEBC.Common.Reports.Column
        column.Name = "District"
        column.Index = 3
        column.Width = 125
        m_Table.Columns.Add(column)

        column = New DratetixEBC.Common.Reports.Column
        column.Name = "Country"
        column.Index = 4
        column.Width = 125
        m_Table.Columns.Add(column)

        Workbook.Worksheets.Add(sheet)

    End Sub

    Protected Overrides Sub InitializeRows()

        Dim frmProgress As New FrmProgress(Name)
        Dim frmMessage As FrmMessage


        Dim facade As Database.DistrictFacade


        Dim index As Int32
        Dim items As Generic.List(Of Common.Business.District)

        Dim row As DratetixEBC.Common.Reports.Row

        Dim select_ As String

        Dim item As Common.Business.District


        Try

            facade = New Database.DistrictFacade

            select_ = "[DistrictID]<>0 "

            If FilterBy.Length > 0 Then
                select_ &= " AND " & FilterBy
            End If

            select_ &= " "

            If OrderBy.Length > 0 Then
                select_ &= OrderBy
            End If


            items = facade.GetDistrictListWhere(select_)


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

                    Dim cell_ShortName As New DratetixEBC.Common.Reports.Cell
                    cell_ShortName.Value = item.ShortName.ToString()
                    cell_ShortName.CellType = DratetixEBC.Common.Reports.CellTypeEnum.String
                    row.Cells.Add(cell_ShortName)

                    Dim cell_DistrictID As New DratetixEBC.Common.Reports.Cell
                    cell_DistrictID.Value = item.DistrictID.ToString()
                    cell_DistrictID.CellType = DratetixEBC.Common.Reports.CellTypeEnum.String
                    row.Cells.Add(cell_DistrictID)

                    Dim cell_Country As New DratetixEBC.Common.Reports.Cell
                    cell_Country.Value = item.Country.Name.ToString()
                    cell_Country.CellType = DratetixEBC.Common.Reports.CellTypeEnum.String
                    row.Cells.Add(cell_Country)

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
