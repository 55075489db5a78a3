' Builds a one-sheet report with one row per country returned by the data layer and five text
' cells per row. The constructors run InitializeColumns, which defines the header columns and
' keeps the sheet's table in m_Table. InitializeRows then queries CountryFacade with the report's
' filter and ordering and appends one row per country to that table, with a cancellable progress
' form. Cells match headers only by the order in which they are added.
Imports Common.Reports
Imports Database

Public Class CountryReport
    Inherits XLReport

    Private m_Table As Table
#Region " Initializing Routines "

    Public Sub New()
        MyBase.New()
        Me.Name = "CountryReport"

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
        Worksheet.Name = "Country"

        ' Set the Table Name
        Worksheet.Table.Name = "Country"
        Me.m_Table = Worksheet.Table

        ' Initialize the Columns for Report
        Dim NameColumn As New Column
        Dim ShortNameColumn As New Column
        Dim CountryIDColumn As New Column
        Dim CodeColumn As New Column
        Dim IsActiveColumn As New Column

        ' Set column ordinals and text
        NameColumn.Name = "Name"
        ' The column order here (Name, Short Name, Country, Code, Is Active) must match the cell
        ' order in InitializeRows. The Country header holds the CountryID value.
        NameColumn.Index = 1
        NameColumn.Width = 125
        Me.m_Table.Columns.Add(NameColumn)

        ShortNameColumn.Name = "Short Name"
        ShortNameColumn.Index = 2
        ShortNameColumn.Width = 125
        Me.m_Table.Columns.Add(ShortNameColumn)

        CountryIDColumn.Name = "Country"
        CountryIDColumn.Index = 3
        CountryIDColumn.Width = 125
        Me.m_Table.Columns.Add(CountryIDColumn)

        CodeColumn.Name = "Code"
        CodeColumn.Index = 4
        CodeColumn.Width = 125
        Me.m_Table.Columns.Add(CodeColumn)

        IsActiveColumn.Name = "Is Active"
        IsActiveColumn.Index = 5
        IsActiveColumn.Width = 125
        Me.m_Table.Columns.Add(IsActiveColumn)

        Me.Workbook.Worksheets.Add(Worksheet)

    End Sub

#End Region

#Region " Abstract Methods "

    ''' <summary>
    ''' Fetches the countries once and adds one row per country. Cancel is checked before each row,
    ''' errors within a row are swallowed, and the progress form is always closed in Finally.
    ''' </summary>
    Protected Overrides Sub InitializeRows()
        Dim Progress As New ProgressForm(Me.Name)
        Try
            Dim CountryFacade As New Database.CountryFacade
            Dim I As Integer

            Dim Countries As List(Of Common.Business.Country)
            Dim Filter As String

            ' Initialize Row Loop Variables

            Dim Row As Row

            ' Initialize master filter
            Filter = "[CountryID]<>0 "
            ' CountryID 0 is always excluded. An empty FilterBy or OrderBy adds nothing, while a
            ' Nothing value throws into the outer Catch. Example: FilterBy "[IsActive]=1" gives
            ' "[CountryID]<>0  AND [IsActive]=1 ".
            If FilterBy.Length > 0 Then
                Filter &= " AND " & FilterBy
            End If
            Filter &= " "

            If OrderBy.Length > 0 Then
                Filter &= OrderBy
            End If

            ' Initialize Countries
            Countries = CountryFacade.GetCountryListWhere(Filter)

            ' Initialize Progress
            Progress.ProgressIndicator.Minimum = 0
            ' With 5 countries the bar moves from 0 to 4 in the loop and reaches 5 only in the
            ' Finally block. An empty list leaves a sheet with headers only.
            Progress.ProgressIndicator.Maximum = Countries.Count
            Progress.Show()
            Progress.ShowStatus("Initializing Worksheet(s)...", False)
            Progress.TopLevel = True

            ' Initialize row loop variables
            Row = Nothing


            I = 1

            ' Iterate through each Country
            I = 0
            While I <= Countries.Count - 1
                ' Check if Escape was pressed
                If Progress.IsCancelRequested() = True Then
                    ' Return
                    Return
                End If

                ' Initialize New Empty Row
                Row = New Row(I)
                ' If a property such as Code is Nothing, its ToString throws and the remaining
                ' cells are skipped. The shorter row is still added after End Try.
                Try

                    Dim Country As Common.Business.Country
                    Dim NameCell As Cell
                    Dim ShortNameCell As Cell
                    Dim CountryIDCell As Cell
                    Dim CodeCell As Cell
                    Dim IsActiveCell As Cell

                    ' Assign Country
                    Country = Countries(I)

                    ' Initialize Cells

                    ' Name
                    NameCell = New Cell
                    NameCell.Value = Country.Name.ToString
                    NameCell.CellType = CellTypeEnum.String
                    Row.Cells.Add(NameCell)

                    ' Short Name
                    ShortNameCell = New Cell
                    ShortNameCell.Value = Country.ShortName.ToString
                    ShortNameCell.CellType = CellTypeEnum.String
                    Row.Cells.Add(ShortNameCell)

                    ' CountryID
                    CountryIDCell = New Cell
                    CountryIDCell.Value = Country.CountryID.ToString
                    CountryIDCell.CellType = CellTypeEnum.String
                    Row.Cells.Add(CountryIDCell)

                    ' Code
                    CodeCell = New Cell
                    CodeCell.Value = Country.Code.ToString
                    CodeCell.CellType = CellTypeEnum.String
                    Row.Cells.Add(CodeCell)

                    ' Is Active
                    IsActiveCell = New Cell
                    IsActiveCell.Value = Country.IsActive.ToString
                    IsActiveCell.CellType = CellTypeEnum.String
                    Row.Cells.Add(IsActiveCell)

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
