Imports System.Drawing.Printing

Namespace Global.Common

    ''' <summary>
    ''' The read-only list grid of the list panes. DataBind shows every column of a table, one grid
    ''' row per table row, and puts the table row in that grid row's Tag, so a pane reads the typed
    ''' row of a selection back with SelectedRows(i).Tag.
    ''' </summary>
    Public Class OutlookGrid
        Inherits DataGridView

        Private m_PrintRows As List(Of DataGridViewRow)
        Private m_PrintIndex As Integer

        Public Sub New()
            MyBase.New()
            Me.AllowUserToAddRows = False
            Me.AllowUserToDeleteRows = False
            Me.ReadOnly = True
            Me.SelectionMode = DataGridViewSelectionMode.FullRowSelect
            Me.RowHeadersVisible = False
            Me.BackgroundColor = SystemColors.Window
            Me.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.DisplayedCells
        End Sub

        Public Sub DataBind(ByVal table As DataTable)
            Me.Rows.Clear()
            Me.Columns.Clear()
            For Each column As DataColumn In table.Columns
                Me.Columns.Add(column.ColumnName, column.Caption)
            Next
            For Each row As DataRow In table.Rows
                Dim values(table.Columns.Count - 1) As Object
                For i As Integer = 0 To values.Length - 1
                    values(i) = Convert.ToString(row(i))
                Next
                Me.Rows(Me.Rows.Add(values)).Tag = row
            Next
        End Sub

        ''' <summary>
        ''' Prints the selected rows, or every row when none is selected, one line of cell texts each.
        ''' </summary>
        Public Sub Print()
            m_PrintRows = New List(Of DataGridViewRow)
            For Each row As DataGridViewRow In Me.Rows
                If row.Selected OrElse Me.SelectedRows.Count = 0 Then m_PrintRows.Add(row)
            Next
            m_PrintIndex = 0
            Using doc As New PrintDocument(), dlg As New PrintDialog()
                AddHandler doc.PrintPage, AddressOf PrintPage
                dlg.Document = doc
                If dlg.ShowDialog() = DialogResult.OK Then doc.Print()
            End Using
        End Sub

        Private Sub PrintPage(ByVal sender As Object, ByVal e As PrintPageEventArgs)
            Dim y As Single = e.MarginBounds.Top
            Dim lineHeight As Single = Me.Font.GetHeight(e.Graphics)
            Dim header As New List(Of String)
            For Each column As DataGridViewColumn In Me.Columns
                header.Add(column.HeaderText)
            Next
            e.Graphics.DrawString(String.Join(vbTab, header.ToArray()), Me.Font, Brushes.Black, e.MarginBounds.Left, y)
            y += lineHeight
            While m_PrintIndex < m_PrintRows.Count AndAlso y + lineHeight <= e.MarginBounds.Bottom
                Dim cells As New List(Of String)
                For Each cell As DataGridViewCell In m_PrintRows(m_PrintIndex).Cells
                    cells.Add(Convert.ToString(cell.Value))
                Next
                e.Graphics.DrawString(String.Join(vbTab, cells.ToArray()), Me.Font, Brushes.Black, e.MarginBounds.Left, y)
                y += lineHeight
                m_PrintIndex += 1
            End While
            e.HasMorePages = m_PrintIndex < m_PrintRows.Count
        End Sub

    End Class

End Namespace
