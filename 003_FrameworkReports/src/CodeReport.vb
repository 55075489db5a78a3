' Builds a two-column spreadsheet report of codes, listing name and ID. The constructors name the
' report and create its single sheet, and the InitializeRows override fills that sheet's table
' from Database.CodeFacade. The query criteria start with a CodeID test and then append the
' inherited FilterBy and OrderBy. A ProgressForm tracks the row loop, allows cancelling and is
' closed in Finally. Per-row read errors are swallowed, while query and setup errors go to an
' ErrorDialog.
Imports Common.Reports
Imports Common

Public Class CodeReport
    Inherits XLReport
    ''' <summary>
    ''' Set from the sheet's Table in InitializeColumns and filled by InitializeRows. The
    ''' constructors set it before any rows are added.
    ''' </summary>
    Private m_Table As Table
    Sub New()
        Name = "CodeReport"
        InitializeColumns()
    End Sub
    Sub New(ByVal Name As String)
        Me.Name = Name
        InitializeColumns()
    End Sub

#Region " Column Initializations "

    ''' <summary>
    ''' Two columns: Name, then "Code", which InitializeRows fills with CodeID. Cells are added in
    ''' this same order.
    ''' </summary>
    <DebuggerStepThrough()> _
    Private Sub InitializeColumns()
        Dim Sheet As New Sheet
        Dim objColumn As Column

        Sheet.Name = "Code"
        Sheet.Table.Name = "Code"
        m_Table = Sheet.Table

        Dim objColumn1 As Column

        objColumn1 = New Column
        objColumn1.Name = "Name"
        objColumn1.Index = 1
        objColumn1.Width = 125
        m_Table.Columns.Add(objColumn1)

        objColumn = New Column
        objColumn.Name = "Code"
        objColumn.Index = 2
        objColumn.Width = 125
        m_Table.Columns.Add(objColumn)
        Workbook.Worksheets.Add(Sheet)

    End Sub

#End Region

    Protected Overrides Sub InitializeRows()

        Dim frmProgress As New ProgressForm(Name)

        Try
            Dim objCodeFacade As Database.CodeFacade
            Dim intCodeIndex As Integer
            Dim listofCode As List(Of Common.Business.Code)
            Dim SheetRow As Row
            Dim strCriteria As String

            Dim ctrlCell1 As Cell
            Dim ctrlCell2 As Cell

            Dim objCode As Common.Business.Code

            Try
                objCodeFacade = New Database.CodeFacade
                ' Example: FilterBy "[Name] LIKE 'X%'" with empty OrderBy gives "[CodeID]<>0  AND
                ' [Name] LIKE 'X%' ".
                strCriteria = "[CodeID]<>0 "

                If FilterBy.Length > 0 Then
                    strCriteria &= " AND " & FilterBy
                End If
                strCriteria &= " "
                ' OrderBy is appended as is, so it must be a complete clause. Nothing in FilterBy
                ' or OrderBy throws here and reaches the error dialog.
                If OrderBy.Length > 0 Then
                    strCriteria &= OrderBy
                End If


                listofCode = objCodeFacade.GetCodeListWhere(strCriteria)

                frmProgress.ProgressIndicator.Minimum = 0
                ' The loop sets Value from 0 to Count - 1, and Finally then sets it to Maximum.
                ' Five codes show 0 to 4, then 5.
                frmProgress.ProgressIndicator.Maximum = listofCode.Count
                frmProgress.Show()
                frmProgress.ShowStatus("Initializing Worksheet(s)...", False)
                frmProgress.TopLevel = True

                SheetRow = Nothing

                intCodeIndex = 1
                intCodeIndex = 0
                While intCodeIndex <= listofCode.Count - 1

                    If frmProgress.IsCancelRequested() Then
                        ' Exit Sub still runs Finally, which closes the window. Rows added so far
                        ' are kept.
                        Exit Sub
                    End If

                    SheetRow = New Row(intCodeIndex)

                    ' A Nothing Name throws at ToString, and the empty Catch lets that row be
                    ' added with no cells.
                    Try
                        objCode = listofCode(intCodeIndex)
                        ctrlCell2 = New Cell
                        ctrlCell2.Value = objCode.Name.ToString
                        ctrlCell2.CellType = CellTypeEnum.String
                        SheetRow.Cells.Add(ctrlCell2)

                        ctrlCell1 = New Cell
                        ctrlCell1.Value = objCode.CodeID.ToString
                        ctrlCell1.CellType = CellTypeEnum.String
                        SheetRow.Cells.Add(ctrlCell1)

                    Catch ex As Exception

                    End Try
                    m_Table.Rows.Add(SheetRow)
                    frmProgress.ShowStatus("Adding rows... (" & intCodeIndex.ToString & ") Row(s) added", False)
                    frmProgress.ProgressIndicator.Value = intCodeIndex
                    frmProgress.Refresh()
                    ' Lets the progress form repaint and register a cancel click before the next
                    ' IsCancelRequested check.
                    Application.DoEvents()

                    intCodeIndex += 1
                End While
            Catch ex As Exception
                Dim frmError As New ErrorDialog(ex.Message)
                frmError.ShowDialog()
            End Try

        Finally
            frmProgress.ShowStatus("Done", False)
            frmProgress.ProgressIndicator.Value = frmProgress.ProgressIndicator.Maximum
            frmProgress.Refresh()
            frmProgress.Hide()
            frmProgress.Close()
        End Try
    End Sub

End Class
