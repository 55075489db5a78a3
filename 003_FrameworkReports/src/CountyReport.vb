' Builds a one-sheet report with one row per county returned by the data layer and five text cells
' per row. The constructors run InitializeColumns, which defines the header columns and keeps the
' sheet's table in m_Table. InitializeRows then queries CountyFacade with the report's filter and
' ordering and appends one row per county to that table, with a cancellable progress form. Cells
' match headers only by the order in which they are added.
Imports Common.Reports
Imports Database

Public Class CountyReport
    Inherits XLReport

    Private m_Table As Table
#Region " Initializing Routines "

    Public Sub New()
        MyBase.New()
        Me.Name = "CountyReport"

        ' Initialize Columns
        Me.InitializeColumns()
    End Sub

    Public Sub New(ByVal Name As String)
        MyBase.New()
        Me.Name = Name

        ' Initialize Columns
        Me.InitializeColumns()
    End Sub

#End Region

#Region " Worksheet Base Variables "

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeColumns()

        Dim Worksheet As New Sheet

        ' Set the Worksheet Name
        Worksheet.Name = "County"

        ' Set the Table Name
        Worksheet.Table.Name = "County"
        Me.m_Table = Worksheet.Table

        ' Initialize the Columns for Report
        Dim NameColumn As New Column
        Dim NumberColumn As New Column
        Dim CountyIDColumn As New Column
        Dim IsActiveColumn As New Column
        Dim TaxColumn As New Column

        ' Set column ordinals and text
        NameColumn.Name = "Name"
        ' The column order here (Name, Number, County, Is Active, Tax) must match the cell order
        ' in InitializeRows. The County header holds the CountyID value.
        NameColumn.Index = 1
        NameColumn.Width = 125
        Me.m_Table.Columns.Add(NameColumn)

        NumberColumn.Name = "Number"
        NumberColumn.Index = 2
        NumberColumn.Width = 125
        Me.m_Table.Columns.Add(NumberColumn)

        CountyIDColumn.Name = "County"
        CountyIDColumn.Index = 3
        CountyIDColumn.Width = 125
        Me.m_Table.Columns.Add(CountyIDColumn)

        IsActiveColumn.Name = "Is Active"
        IsActiveColumn.Index = 4
        IsActiveColumn.Width = 125
        Me.m_Table.Columns.Add(IsActiveColumn)

        TaxColumn.Name = "Tax"
        TaxColumn.Index = 5
        TaxColumn.Width = 125
        Me.m_Table.Columns.Add(TaxColumn)

        Me.Workbook.Worksheets.Add(Worksheet)

    End Sub

#End Region

#Region " Abstract Methods "

    ''' <summary>
    ''' Fetches the counties once and adds one row per county. Cancel is checked before each row,
    ''' errors within a row are swallowed, and the progress form is always closed in Finally.
    ''' </summary>
    Protected Overrides Sub InitializeRows()
        Dim Progress As New ProgressForm(Me.Name)
        Try
            Dim CountyFacade As New Database.CountyFacade
            Dim I As Integer

            Dim Counties As List(Of Common.Business.County)
            Dim Filter As String

            ' Initialize Row Loop Variables

            Dim Row As Row

            ' Initialize master filter
            Filter = "[CountyID]<>0 "
            ' CountyID 0 is always excluded. An empty FilterBy or OrderBy adds nothing, while a
            ' Nothing value throws into the outer Catch. Example: FilterBy "[Tax]>0" gives
            ' "[CountyID]<>0  AND [Tax]>0 ".
            If FilterBy.Length > 0 Then
                Filter &= " AND " & FilterBy
            End If
            Filter &= " "

            If OrderBy.Length > 0 Then
                Filter &= OrderBy
            End If

            ' Initialize Counties
            Counties = CountyFacade.GetCountyListWhere(Filter)

            ' Initialize Progress
            Progress.ProgressIndicator.Minimum = 0
            ' With 4 counties the bar moves from 0 to 3 in the loop and reaches 4 only in the
            ' Finally block. An empty list leaves a sheet with headers only.
            Progress.ProgressIndicator.Maximum = Counties.Count
            Progress.Show()
            Progress.ShowStatus("Initializing Worksheet(s)...", False)
            Progress.TopLevel = True

            ' Initialize row loop variables
            Row = Nothing


            I = 1

            ' Iterate through each County
            I = 0
            While I <= Counties.Count - 1
                ' Check if Escape was pressed
                If Progress.IsCancelRequested() = True Then
                    ' Return
                    Return
                End If

                ' Initialize New Empty Row
                Row = New Row(I)
                ' If a property such as Name is Nothing, its ToString throws and the remaining
                ' cells are skipped. The shorter row is still added after End Try.
                Try

                    Dim County As Common.Business.County
                    Dim NameCell As Cell
                    Dim NumberCell As Cell
                    Dim CountyIDCell As Cell
                    Dim IsActiveCell As Cell
                    Dim TaxCell As Cell

                    ' Assign County
                    County = Counties(I)

                    ' Initialize Cells

                    ' Name
                    NameCell = New Cell
                    NameCell.Value = County.Name.ToString
                    NameCell.CellType = CellTypeEnum.String
                    Row.Cells.Add(NameCell)

                    ' Number
                    NumberCell = New Cell
                    NumberCell.Value = County.Number.ToString
                    NumberCell.CellType = CellTypeEnum.String
                    Row.Cells.Add(NumberCell)

                    ' CountyID
                    CountyIDCell = New Cell
                    CountyIDCell.Value = County.CountyID.ToString
                    CountyIDCell.CellType = CellTypeEnum.String
                    Row.Cells.Add(CountyIDCell)

                    ' Is Active
                    IsActiveCell = New Cell
                    IsActiveCell.Value = County.IsActive.ToString
                    IsActiveCell.CellType = CellTypeEnum.String
                    Row.Cells.Add(IsActiveCell)

                    ' Tax
                    TaxCell = New Cell
                    ' Tax is stored as its ToString text in a String cell, not as a number.
                    TaxCell.Value = County.Tax.ToString
                    TaxCell.CellType = CellTypeEnum.String
                    Row.Cells.Add(TaxCell)

                Catch Ex As Exception
                    ' Ignore any errors and continue to the next row

                End Try
                ' Add Row

                Me.m_Table.Rows.Add(Row)

                Progress.ShowStatus("Adding rows... (" & I.ToString & ") Row(s) added", False)
                Progress.ProgressIndicator.Value = I
                Progress.Refresh()
                ' Handles pending window messages so the form updates and a cancel request can be
                ' seen at the next check.
                Application.DoEvents()

                I = I + 1
            End While

        Catch Ex As Exception
            ' Covers failures in the fetch and the progress setup; rows added before the failure
            ' stay in the table.
            Dim Message As New ErrorDialog(Ex.Message)
            Message.ShowDialog()

        Finally
            Progress.ShowStatus("Done", False)
            Progress.ProgressIndicator.Value = Progress.ProgressIndicator.Maximum
            Progress.Refresh()
            Progress.Hide()
            Progress.Close()
        End Try
    End Sub

#End Region

End Class
