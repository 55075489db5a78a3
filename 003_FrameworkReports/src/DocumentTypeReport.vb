''' <summary>
''' Builds a one-sheet spreadsheet report of document types. Both constructors call
''' InitializeColumns, which lays out a sheet and table named "DocumentType" with three 125-wide
''' columns and adds the sheet to the workbook. The overridden InitializeRows then fills that same
''' table, which m_Table shares between the two steps. Rows come from DocumentTypeFacade, queried
''' with a condition built from FilterBy and OrderBy. A progress form tracks the rows and can stop
''' the loop, and failures are shown in ErrorDialog rather than passed to the caller.
''' </summary>
Public Class DocumentTypeReport
    Inherits Common.Reports.XLReport

    ''' <summary>
    ''' Set at construction by InitializeColumns, so the columns already exist when InitializeRows
    ''' adds rows to this table.
    ''' </summary>
    Private m_Table As Common.Reports.Table

    Public Sub New()
        Name = "DocumentTypeReport"

        InitializeColumns()
    End Sub

    Public Sub New(ByVal Name As String)
        Me.Name = Name

        InitializeColumns()
    End Sub

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeColumns()

        Dim sheet As New Common.Reports.Sheet
        Dim column As Common.Reports.Column

        sheet.Name = "DocumentType"
        sheet.Table.Name = "DocumentType"

        m_Table = sheet.Table

        column = New Common.Reports.Column
        column.Name = "Name"
        column.Index = 1
        column.Width = 125
        m_Table.Columns.Add(column)

        column = New Common.Reports.Column
        column.Name = "Document Type"
        column.Index = 2
        column.Width = 125
        m_Table.Columns.Add(column)

        column = New Common.Reports.Column
        column.Name = "Description"
        column.Index = 3
        column.Width = 125
        m_Table.Columns.Add(column)

        Workbook.Worksheets.Add(sheet)

    End Sub

    Protected Overrides Sub InitializeRows()

        Dim frmProgress As New ProgressForm(Name)
        Dim frmMessage As ErrorDialog


        Dim facade As Database.DocumentTypeFacade


        Dim index As Int32
        Dim items As Generic.List(Of Common.Business.DocumentType)

        Dim row As Common.Reports.Row

        Dim select_ As String

        Dim item As Common.Business.DocumentType


        Try

            facade = New Database.DocumentTypeFacade

            ' The condition always starts with "[DocumentTypeID]<>0 ", so FilterBy is joined with
            ' AND; for example, "[Name] LIKE 'A%'" gives "[DocumentTypeID]<>0  AND [Name] LIKE
            ' 'A%' ". OrderBy is appended exactly as given, so any ORDER BY keyword must be part
            ' of it.
            select_ = "[DocumentTypeID]<>0 "

            If FilterBy.Length > 0 Then
                select_ &= " AND " & FilterBy
            End If

            select_ &= " "

            If OrderBy.Length > 0 Then
                select_ &= OrderBy
            End If


            items = facade.GetDocumentTypeListWhere(select_)


            frmProgress.ProgressIndicator.Minimum = 0
            ' With zero items the loop never runs, and Finally still moves the bar to Maximum and
            ' closes the form.
            frmProgress.ProgressIndicator.Maximum = items.Count

            frmProgress.Show()
            frmProgress.ShowStatus("Initializing Worksheet(s)...", False)
            frmProgress.TopLevel = True

            row = Nothing

            For index = 0 To items.Count() - 1

                If frmProgress.IsCancelRequested() Then
                    ' Leaving here still runs the Finally block, so the form is closed and the
                    ' rows added so far stay in the table.
                    Exit Sub
                End If

                row = New Common.Reports.Row(index)

                Try

                    item = items.Item(index)

                    Dim cell_Name As New Common.Reports.Cell
                    ' A Name or Description that is Nothing becomes an empty cell, and the cells
                    ' are added in the order of the three columns: Name, id, Description.
                    cell_Name.Value = If(item.Name Is Nothing, String.Empty, item.Name.ToString())
                    cell_Name.CellType = Common.Reports.CellTypeEnum.String
                    row.Cells.Add(cell_Name)

                    Dim cell_DocumentTypeID As New Common.Reports.Cell
                    cell_DocumentTypeID.Value = item.DocumentTypeID.ToString()
                    cell_DocumentTypeID.CellType = Common.Reports.CellTypeEnum.String
                    row.Cells.Add(cell_DocumentTypeID)

                    Dim cell_Description As New Common.Reports.Cell
                    cell_Description.Value = If(item.Description Is Nothing, String.Empty, item.Description.ToString())
                    cell_Description.CellType = Common.Reports.CellTypeEnum.String
                    row.Cells.Add(cell_Description)

                Catch ex As Exception
                    Throw
                End Try

                m_Table.Rows.Add(row)

                ' The number shown is the zero-based index, so after the first row it reads (0).
                frmProgress.ShowStatus("Adding rows... (" & index.ToString() & ") Row(s) added", False)
                frmProgress.ProgressIndicator.Value = index
                frmProgress.Refresh()

                ' Processes pending window messages, so the progress form repaints and can take a
                ' cancel request between rows.
                System.Windows.Forms.Application.DoEvents()

            Next


        Catch ex As Exception

            ' This also catches a failed facade query, and Finally closes the progress form after
            ' the dialog is dismissed.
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
