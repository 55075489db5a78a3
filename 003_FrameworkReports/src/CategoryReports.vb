' Holds two spreadsheet reports built the same way: CategoryReport lists categories in seven
' columns and CategoryTypeReport lists category types in two. In each class, the constructors name
' the report and build one sheet whose table is kept in m_Table. The InitializeRows override then
' queries its facade with an ID test plus the inherited FilterBy and OrderBy, and adds one row per
' record while a ProgressForm shows progress and accepts cancelling. Per-row read errors are
' swallowed and query errors go to an ErrorDialog. The progress window is closed in Finally.
Imports Common.Reports
Imports Common

Public Class CategoryReport
    Inherits XLReport
    ''' <summary>
    ''' Receives columns in InitializeColumns and rows in InitializeRows. The constructors call
    ''' InitializeColumns, so the table is set before any row is added.
    ''' </summary>
    Private m_Table As Table
    Sub New()
        Name = "CategoryReport"
        InitializeColumns()
    End Sub
    Sub New(ByVal Name As String)
        Me.Name = Name
        InitializeColumns()
    End Sub

#Region " Column Initializations "

    ''' <summary>
    ''' Columns run Name, Acronym, Category, Category Type, Description, Parent, Sequence.
    ''' InitializeRows adds cells in this same order, and that order is all that ties a value to its
    ''' header.
    ''' </summary>
    <DebuggerStepThrough()> _
    Private Sub InitializeColumns()
        Dim Sheet As New Sheet
        Dim objColumn As Column

        Sheet.Name = "Category"
        Sheet.Table.Name = "Category"
        m_Table = Sheet.Table

        Dim objColumn1 As Column

        objColumn = New Column
        objColumn.Name = "Name"
        objColumn.Index = 1
        objColumn.Width = 125
        m_Table.Columns.Add(objColumn)

        objColumn1 = New Column
        objColumn1.Name = "Acronym"
        objColumn1.Index = 2
        objColumn1.Width = 125
        m_Table.Columns.Add(objColumn1)

        ' This "Category" column is filled with CategoryID, not with a name.
        objColumn = New Column
        objColumn.Name = "Category"
        objColumn.Index = 3
        objColumn.Width = 125
        m_Table.Columns.Add(objColumn)

        objColumn = New Column
        objColumn.Name = "Category Type"
        objColumn.Index = 4
        objColumn.Width = 125
        m_Table.Columns.Add(objColumn)


        objColumn = New Column
        objColumn.Name = "Description"
        objColumn.Index = 5
        objColumn.Width = 125
        m_Table.Columns.Add(objColumn)

        objColumn = New Column
        objColumn.Name = "Parent"
        objColumn.Index = 6
        objColumn.Width = 125
        m_Table.Columns.Add(objColumn)

        objColumn = New Column
        objColumn.Name = "Sequence"
        objColumn.Index = 7
        objColumn.Width = 125
        m_Table.Columns.Add(objColumn)

        Workbook.Worksheets.Add(Sheet)

    End Sub

#End Region

    Protected Overrides Sub InitializeRows()

        Dim frmProgress As New ProgressForm(Name)

        Try
            Dim objCategoryFacade As Database.CategoryFacade
            Dim intCategoryIndex As Integer
            Dim listofCategory As List(Of Common.Business.Category)
            Dim SheetRow As Row
            Dim strCriteria As String

            Dim ctrlCell As Cell
            Dim ctrlCell1 As Cell
            Dim ctrlCell2 As Cell
            Dim ctrlCell3 As Cell
            Dim ctrlCell4 As Cell
            Dim ctrlCell5 As Cell
            Dim ctrlCell6 As Cell
            Dim objCategory As Common.Business.Category

            Try
                objCategoryFacade = New Database.CategoryFacade
                ' Example: FilterBy "[Sequence]>2" with empty OrderBy gives "[CategoryID]<>0  AND
                ' [Sequence]>2 ", with two spaces before AND and one at the end.
                strCriteria = "[CategoryID]<>0 "

                ' FilterBy and OrderBy are read through Length, so Nothing in either throws and is
                ' caught by the outer handler below.
                If FilterBy.Length > 0 Then
                    strCriteria &= " AND " & FilterBy
                End If
                strCriteria &= " "
                ' OrderBy is appended as is after the space, so it must be a complete clause by
                ' itself.
                If OrderBy.Length > 0 Then
                    strCriteria &= OrderBy
                End If


                listofCategory = objCategoryFacade.GetCategoryListWhere(strCriteria)

                frmProgress.ProgressIndicator.Minimum = 0
                ' The loop sets Value to 0 through Count - 1, and Finally then sets it to Maximum.
                ' Ten categories show 0 to 9, then 10.
                frmProgress.ProgressIndicator.Maximum = listofCategory.Count
                frmProgress.Show()
                frmProgress.ShowStatus("Initializing Worksheet(s)...", False)
                frmProgress.TopLevel = True

                SheetRow = Nothing

                intCategoryIndex = 1
                intCategoryIndex = 0
                ' Walks the list by zero-based index. An empty list adds no rows and leaves only
                ' the headers.
                While intCategoryIndex <= listofCategory.Count - 1

                    If frmProgress.IsCancelRequested() Then
                        ' Exit Sub still passes through Finally, which closes the progress window.
                        ' Rows added before the cancel remain.
                        Exit Sub
                    End If

                    SheetRow = New Row(intCategoryIndex)

                    ' If any read throws, the row is added with only the cells set before
                    ' that field. The remaining columns of that row stay empty.
                    Try
                        objCategory = listofCategory(intCategoryIndex)
                        ctrlCell5 = New Cell
                        ' Concatenating with "" turns a Nothing Name into an empty string, as for
                        ' Acronym and Description. The ?. columns below give Nothing instead.
                        ctrlCell5.Value = objCategory.Name & ""
                        ctrlCell5.CellType = CellTypeEnum.String
                        SheetRow.Cells.Add(ctrlCell5)

                        ctrlCell1 = New Cell
                        ctrlCell1.Value = objCategory.Acronym & ""
                        ctrlCell1.CellType = CellTypeEnum.String
                        SheetRow.Cells.Add(ctrlCell1)

                        ctrlCell2 = New Cell
                        ctrlCell2.Value = objCategory.CategoryID.ToString
                        ctrlCell2.CellType = CellTypeEnum.String
                        SheetRow.Cells.Add(ctrlCell2)

                        ctrlCell3 = New Cell
                        ' A category without a CategoryType gets a Nothing cell here rather than
                        ' an exception.
                        ctrlCell3.Value = objCategory.CategoryType?.Name.ToString
                        ctrlCell3.CellType = CellTypeEnum.String
                        SheetRow.Cells.Add(ctrlCell3)

                        ctrlCell4 = New Cell
                        ctrlCell4.Value = objCategory.Description & ""
                        ctrlCell4.CellType = CellTypeEnum.String
                        SheetRow.Cells.Add(ctrlCell4)

                        ctrlCell6 = New Cell
                        ' A top-level category with no Parent leaves this cell Nothing.
                        ctrlCell6.Value = objCategory.Parent?.Name.ToString
                        ctrlCell6.CellType = CellTypeEnum.String
                        SheetRow.Cells.Add(ctrlCell6)

                        ctrlCell = New Cell
                        ctrlCell.Value = objCategory.Sequence.ToString
                        ctrlCell.CellType = CellTypeEnum.String
                        SheetRow.Cells.Add(ctrlCell)
                    Catch ex As Exception

                    End Try
                    m_Table.Rows.Add(SheetRow)
                    ' The number shown is the zero-based index, so after the first row it reads
                    ' "(0)".
                    frmProgress.ShowStatus("Adding rows... (" & intCategoryIndex.ToString & ") Row(s) added", False)
                    frmProgress.ProgressIndicator.Value = intCategoryIndex
                    frmProgress.Refresh()
                    ' Lets the progress form repaint and register a cancel click before the next
                    ' IsCancelRequested check.
                    Application.DoEvents()

                    intCategoryIndex += 1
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

Public Class CategoryTypeReport
    Inherits XLReport
    ''' <summary>
    ''' Set from the sheet's Table in InitializeColumns and filled by InitializeRows. It is separate
    ''' from CategoryReport's field of the same name.
    ''' </summary>
    Private m_Table As Table

    Sub New()
        Name = "CategoryTypeReport"
        InitializeColumns()
    End Sub
    Sub New(ByVal Name As String)
        Me.Name = Name
        InitializeColumns()
    End Sub

#Region " Column Initializations "

    ''' <summary>
    ''' Two columns: Name, then "Category Type", which InitializeRows fills with CategoryTypeID.
    ''' Cells are added in this order.
    ''' </summary>
    <DebuggerStepThrough()> _
    Private Sub InitializeColumns()
        Dim Sheet As New Sheet
        Dim objColumn As Column

        Sheet.Name = "CategoryType"
        Sheet.Table.Name = "CategoryType"
        m_Table = Sheet.Table

        Dim objColumn1 As Column

        objColumn1 = New Column
        objColumn1.Name = "Name"
        objColumn1.Index = 1
        objColumn1.Width = 125
        m_Table.Columns.Add(objColumn1)

        objColumn = New Column
        objColumn.Name = "Category Type"
        objColumn.Index = 2
        objColumn.Width = 125
        m_Table.Columns.Add(objColumn)

        Workbook.Worksheets.Add(Sheet)

    End Sub

#End Region

    Protected Overrides Sub InitializeRows()

        Dim frmProgress As New ProgressForm(Name)

        Try
            Dim objCategoryTypeFacade As Database.CategoryTypeFacade
            Dim intCategoryTypeIndex As Integer
            Dim listofCategoryType As List(Of Common.Business.CategoryType)
            Dim SheetRow As Row
            Dim strCriteria As String

            Dim ctrlCell1 As Cell
            Dim ctrlCell2 As Cell

            Dim objCategoryType As Common.Business.CategoryType


            Try
                objCategoryTypeFacade = New Database.CategoryTypeFacade
                ' Example: FilterBy "[Name]='A'" with empty OrderBy gives "[CategoryTypeID]<>0
                ' AND [Name]='A' ".
                strCriteria = "[CategoryTypeID]<>0 "

                If FilterBy.Length > 0 Then
                    strCriteria &= " AND " & FilterBy
                End If
                strCriteria &= " "
                If OrderBy.Length > 0 Then
                    strCriteria &= OrderBy
                End If


                listofCategoryType = objCategoryTypeFacade.GetCategoryTypeListWhere(strCriteria)

                frmProgress.ProgressIndicator.Minimum = 0
                frmProgress.ProgressIndicator.Maximum = listofCategoryType.Count
                frmProgress.Show()
                frmProgress.ShowStatus("Initializing Worksheet(s)...", False)
                frmProgress.TopLevel = True

                SheetRow = Nothing

                intCategoryTypeIndex = 1
                intCategoryTypeIndex = 0
                ' An empty list skips the loop, and Finally still runs.
                While intCategoryTypeIndex <= listofCategoryType.Count - 1

                    If frmProgress.IsCancelRequested() Then
                        ' Leaving here still runs Finally, so the window closes and rows added so
                        ' far are kept.
                        Exit Sub
                    End If

                    SheetRow = New Row(intCategoryTypeIndex)

                    ' Name is read with ToString directly, with no "" concatenation, so a Nothing
                    ' Name throws. The empty Catch then lets a row with no cells be added.
                    Try
                        objCategoryType = listofCategoryType(intCategoryTypeIndex)
                        ctrlCell2 = New Cell
                        ctrlCell2.Value = objCategoryType.Name.ToString
                        ctrlCell2.CellType = CellTypeEnum.String
                        SheetRow.Cells.Add(ctrlCell2)

                        ctrlCell1 = New Cell
                        ctrlCell1.Value = objCategoryType.CategoryTypeID.ToString
                        ctrlCell1.CellType = CellTypeEnum.String
                        SheetRow.Cells.Add(ctrlCell1)

                    Catch ex As Exception

                    End Try
                    m_Table.Rows.Add(SheetRow)
                    frmProgress.ShowStatus("Adding rows... (" & intCategoryTypeIndex.ToString & ") Row(s) added", False)
                    frmProgress.ProgressIndicator.Value = intCategoryTypeIndex
                    frmProgress.Refresh()
                    ' Pumps window messages, so the progress form repaints and the cancel check
                    ' can see a click.
                    Application.DoEvents()

                    intCategoryTypeIndex += 1
                End While
            Catch ex As Exception
                Dim frmError As New ErrorDialog(ex.Message)
                frmError.ShowDialog()
            End Try

        Finally
            frmProgress.ShowStatus("Done", False)
            ' This runs whether the loop finished, was cancelled or failed, and leaves the bar
            ' full before closing.
            frmProgress.ProgressIndicator.Value = frmProgress.ProgressIndicator.Maximum
            frmProgress.Refresh()
            frmProgress.Hide()
            frmProgress.Close()
        End Try
    End Sub
End Class
