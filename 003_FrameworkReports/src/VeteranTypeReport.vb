' Builds a two-column spreadsheet report of veteran types, each row giving the Name and the
' VeteranTypeID. The constructors set up the VeteranType sheet and its table in m_Table before
' anything else. InitializeRows then pulls the records from VeteranTypeFacade under the inherited
' FilterBy and OrderBy and adds one row per record, with a progress form that can cancel the load.
Option Strict On
Option Explicit On 


Imports Common.Reports

Public Class VeteranTypeReport
    Inherits XLReport

    Private m_Table As Common.Reports.Table

    ''' <summary>
    ''' The default name is VeteranTypeReport, while the other constructor takes the name from the
    ''' caller. Both build the columns.
    ''' </summary>
    Public Sub New()
        MyBase.Name = "VeteranTypeReport"
        InitializeColumns()
    End Sub

    Public Sub New(ByVal Name As String)
        MyBase.Name = Name
        InitializeColumns()
    End Sub

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeColumns()
        Dim wSheet As Common.Reports.Sheet
        Dim wColumn As Common.Reports.Column

        wSheet = New Common.Reports.Sheet
        wSheet.Name = "VeteranType"
        wSheet.Table.Name = "VeteranType"
        m_Table = wSheet.Table

        wColumn = New Common.Reports.Column
        wColumn.Name = "Name"
        wColumn.Index = 1
        wColumn.Width = 125
        m_Table.Columns.Add(wColumn)

        ' InitializeRows fills this second column with the VeteranTypeID as each row's second
        ' cell.
        wColumn = New Common.Reports.Column
        wColumn.Name = "Veteran Type"
        wColumn.Index = 2
        wColumn.Width = 125
        m_Table.Columns.Add(wColumn)

        Workbook.Worksheets.Add(wSheet)
    End Sub

    Protected Overrides Sub InitializeRows()
        Dim wProgress As ProgressForm = New ProgressForm(MyBase.Name)
        Try
            Dim mFacade As Database.VeteranTypeFacade
            Dim wCount As Integer
            Dim wBusinessObjects As List(Of Common.Business.VeteranType)
            Dim wRow As Common.Reports.Row
            Dim wWhere As String
            Dim wBusinessObject As Common.Business.VeteranType
            Dim wCell, wVeteranTypeCell As Common.Reports.Cell

            Try
                mFacade = New Database.VeteranTypeFacade
                ' ID 0 is left out. With an empty FilterBy and OrderBy O the text becomes
                ' "[VeteranTypeID]<>0  O", since a space is added before OrderBy in any case.
                wWhere = "[VeteranTypeID]<>0 "
                If FilterBy.Length > 0 Then
                    wWhere += " AND " & FilterBy
                End If
                wWhere += " "
                If OrderBy.Length > 0 Then
                    wWhere += OrderBy
                End If
                wBusinessObjects = mFacade.GetVeteranTypeListWhere(wWhere)

                wProgress.ProgressIndicator.Minimum = 0
                wProgress.ProgressIndicator.Maximum = wBusinessObjects.Count
                wProgress.Show()

                wProgress.ShowStatus("Initializing Worksheet(s)...", False)

                wProgress.TopLevel = True

                wRow = Nothing

                wCount = 1
                ' wCount runs from 0 to one less than the record count and serves as both the row
                ' number and the progress value.
                For wCount = 0 To wBusinessObjects.Count - 1
                    If wProgress.IsCancelRequested() Then Exit Sub

                    wRow = New Common.Reports.Row(wCount)

                    ' A failure on either property leaves the row with one cell or none, and the
                    ' row is still added to the table.
                    Try
                        wBusinessObject = wBusinessObjects.Item(wCount)

                        wCell = New Common.Reports.Cell
                        wCell.Value = wBusinessObject.Name.ToString
                        wCell.CellType = Common.Reports.CellTypeEnum.String
                        wRow.Cells.Add(wCell)

                        wVeteranTypeCell = New Common.Reports.Cell
                        wVeteranTypeCell.Value = wBusinessObject.VeteranTypeID.ToString
                        wVeteranTypeCell.CellType = Common.Reports.CellTypeEnum.String
                        wRow.Cells.Add(wVeteranTypeCell)
                    Catch ex As Exception

                    End Try

                    m_Table.Rows.Add(wRow)

                    wProgress.ShowStatus("Adding rows... (" & wCount.ToString & ") Row(s) added", False)
                    wProgress.ProgressIndicator.Value = wCount
                    wProgress.Refresh()
                    Application.DoEvents()

                Next
            Catch ex As Exception
                ' Shows errors from outside the per-record block, such as a failed facade query,
                ' in a modal dialog.
                Dim wMessage As ErrorDialog = New ErrorDialog(ex.Message)
                wMessage.ShowDialog()
            End Try
        Finally
            ' Runs whether the load finished, failed or was cancelled, then hides and closes the
            ' form.
            wProgress.ShowStatus("Done", False)
            wProgress.ProgressIndicator.Value = wProgress.ProgressIndicator.Maximum
            wProgress.Refresh()

            wProgress.Hide()
            wProgress.Close()
        End Try
    End Sub
End Class
