' Builds a one-sheet spreadsheet report of cities in five columns. The constructors name the
' report and lay out the sheet. The InitializeRows override fills the sheet from
' Database.CityFacade, using an ID test joined to the inherited FilterBy and OrderBy, and adds one
' row per returned city while a ProgressForm shows progress and accepts cancelling. Unlike the
' empty per-row catches in the other reports, a failing field read here rethrows and ends the
' whole loop.
Imports Common.Reports
Imports Common

Public Class CityReport
    Inherits XLReport
    ''' <summary>
    ''' Set from the sheet's Table in InitializeColumns and used by InitializeRows to add rows, so
    ''' the columns are built first.
    ''' </summary>
    Private m_Table As Table
    Sub New()
        Name = "CityReport"
        InitializeColumns()
    End Sub
    Sub New(ByVal Name As String)
        Me.Name = Name
        InitializeColumns()
    End Sub

#Region " Column Initializations "

    ''' <summary>
    ''' Columns run Name, Number, City, Is Active, Tax, and the "City" column is filled with CityID.
    ''' Cells carry no index, so InitializeRows must add them in this order.
    ''' </summary>
    <DebuggerStepThrough()> _
    Private Sub InitializeColumns()
        Dim Sheet As New Sheet
        Dim objColumn As Column

        Sheet.Name = "City"
        Sheet.Table.Name = "City"
        m_Table = Sheet.Table

        Dim objColumn1 As Column

        objColumn1 = New Column
        objColumn1.Name = "Name"
        objColumn1.Index = 1
        objColumn1.Width = 125
        m_Table.Columns.Add(objColumn1)

        Dim objColumn5 As Column

        objColumn5 = New Column
        objColumn5.Name = "Number"
        objColumn5.Index = 2
        objColumn5.Width = 125
        m_Table.Columns.Add(objColumn5)

        objColumn = New Column
        objColumn.Name = "City"
        objColumn.Index = 3
        objColumn.Width = 125
        m_Table.Columns.Add(objColumn)

        Dim objColumn2 As Column

        objColumn2 = New Column
        objColumn2.Name = "Is Active"
        objColumn2.Index = 4
        objColumn2.Width = 125
        m_Table.Columns.Add(objColumn2)

        Dim objColumn4 As Column

        objColumn4 = New Column
        objColumn4.Name = "Tax"
        objColumn4.Index = 5
        objColumn4.Width = 125
        m_Table.Columns.Add(objColumn4)


        Workbook.Worksheets.Add(Sheet)
    End Sub

#End Region

    Protected Overrides Sub InitializeRows()

        Dim frmProgress As New ProgressForm(Name)

        Try
            Dim objCityFacade As Database.CityFacade
            Dim intCityIndex As Integer
            Dim listofCity As List(Of Common.Business.City)
            Dim SheetRow As Row
            Dim strCriteria As String

            Dim ctrlCell As Cell
            Dim ctrlCell2 As Cell
            Dim ctrlCell3 As Cell
            Dim ctrlCell4 As Cell
            Dim ctrlCell5 As Cell
            Dim objCity As Common.Business.City

            Try
                objCityFacade = New Database.CityFacade
                ' Example: empty FilterBy with OrderBy "ORDER BY [Name]" gives "[CityID]<>0  ORDER
                ' BY [Name]", with two spaces before the appended clause.
                strCriteria = "[CityID]<>0 "

                ' FilterBy and OrderBy are read through Length, so Nothing in either throws into
                ' the outer handler.
                If FilterBy.Length > 0 Then
                    strCriteria &= " AND " & FilterBy
                End If
                strCriteria &= " "
                If OrderBy.Length > 0 Then
                    strCriteria &= OrderBy
                End If


                listofCity = objCityFacade.GetCityListWhere(strCriteria)

                frmProgress.ProgressIndicator.Minimum = 0
                ' The loop sets Value from 0 to Count - 1, and Finally then sets it to Maximum.
                ' Four cities show 0, 1, 2, 3 and finally 4.
                frmProgress.ProgressIndicator.Maximum = listofCity.Count
                frmProgress.Show()
                frmProgress.ShowStatus("Initializing Worksheet(s)...", False)
                frmProgress.TopLevel = True

                SheetRow = Nothing

                intCityIndex = 1
                intCityIndex = 0
                ' Walks the list by zero-based index. With no cities, only the header row exists.
                While intCityIndex <= listofCity.Count - 1

                    If frmProgress.IsCancelRequested() Then
                        ' Exit Sub passes through Finally, so the window closes. Rows added before
                        ' the cancel stay.
                        Exit Sub
                    End If

                    SheetRow = New Row(intCityIndex)

                    ' If a read throws, the row is not added and the error passes to the
                    ' outer handler.
                    Try
                        objCity = listofCity(intCityIndex)
                        ctrlCell3 = New Cell
                        ' Every field here is read with ToString directly, so a Nothing Name or
                        ' other Nothing field throws into the Catch below.
                        ctrlCell3.Value = objCity.Name.ToString
                        ctrlCell3.CellType = CellTypeEnum.String
                        SheetRow.Cells.Add(ctrlCell3)

                        ctrlCell4 = New Cell
                        ctrlCell4.Value = objCity.Number.ToString
                        ctrlCell4.CellType = CellTypeEnum.String
                        SheetRow.Cells.Add(ctrlCell4)

                        ctrlCell2 = New Cell
                        ctrlCell2.Value = objCity.CityID.ToString
                        ctrlCell2.CellType = CellTypeEnum.String
                        SheetRow.Cells.Add(ctrlCell2)

                        ctrlCell = New Cell
                        ctrlCell.Value = objCity.IsActive.ToString
                        ctrlCell.CellType = CellTypeEnum.String
                        SheetRow.Cells.Add(ctrlCell)

                        ctrlCell5 = New Cell
                        ctrlCell5.Value = objCity.Tax.ToString
                        ctrlCell5.CellType = CellTypeEnum.String
                        SheetRow.Cells.Add(ctrlCell5)

                    Catch ex As Exception
                        ' Throw without an operand keeps the original stack trace. Example: if the
                        ' fourth of ten cities fails, rows 0 to 2 remain and rows 3 to 9 are never
                        ' built.
                        Throw
                    End Try
                    m_Table.Rows.Add(SheetRow)
                    frmProgress.ShowStatus("Adding rows... (" & intCityIndex.ToString & ") Row(s) added", False)
                    frmProgress.ProgressIndicator.Value = intCityIndex
                    frmProgress.Refresh()
                    ' Pumps pending messages, so the progress form repaints and the next cancel
                    ' check can see a click.
                    Application.DoEvents()

                    intCityIndex += 1
                End While
            Catch ex As Exception
                ' Query, setup and row errors appear in a modal message, and Finally still
                ' closes the window.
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
