Imports Common.Reports
Public Class WeekReport
    Inherits XLReport
    ''' <summary>
    ''' Table of the Week sheet; rows are appended to it by InitializeRows.
    ''' </summary>
    Dim m_Table As Table
    ''' <summary>
    ''' Each constructor names the report and immediately adds the Week sheet with four headers to
    ''' the workbook.
    ''' </summary>
    Public Sub New()
        Name = "WeekReport"
        InitializeColumns()
    End Sub
    Public Sub New(ByVal Name As String)
        Me.Name = Name
        InitializeColumns()
    End Sub
    ''' <summary>
    ''' The debugger steps over this method. Column order is name, end date, week ID, start date,
    ''' and InitializeRows must add cells in that same order.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeColumns()
        Dim _Week As New Sheet
        _Week.Name = "Week"
        _Week.Table.Name = "Week"
        m_Table = _Week.Table
        Dim _Col As Column
        _Col = New Column
        _Col.Name = "Name"
        _Col.Index = 1
        _Col.Width = 125
        m_Table.Columns.Add(_Col)
        _Col = New Column
        _Col.Name = "End Date"
        _Col.Index = 2
        _Col.Width = 125
        m_Table.Columns.Add(_Col)
        _Col = New Column
        _Col.Name = "Week"
        _Col.Index = 3
        _Col.Width = 125
        m_Table.Columns.Add(_Col)
        _Col = New Column
        _Col.Name = "Start Date"
        _Col.Index = 4
        _Col.Width = 125
        m_Table.Columns.Add(_Col)
        Workbook.Worksheets.Add(_Week)
    End Sub
    Protected Overrides Sub InitializeRows()
        Dim oProgress As New ProgressForm(Name)
        Try
            Dim _f As New Database.WeekFacade
            Dim _Cnt As Int32
            Dim _Item As Common.Business.Week
            Dim ls As List(Of Common.Business.Week) = Nothing
            Dim _Row As Row = Nothing
            ' Row ID 0 is always excluded, FilterBy is ANDed on when present, and OrderBy is
            ' appended verbatim. For example, FilterBy "A=1" and OrderBy "B" give "[WeekID]<>0
            ' AND A=1 B".
            Dim _Where As String = "[WeekID]<>0 "
            If Me.FilterBy.Length > 0 Then _Where = _Where & " AND " & Me.FilterBy
            _Where = _Where & " "
            If Me.OrderBy.Length > 0 Then _Where = _Where & Me.OrderBy
            ls = _f.GetWeekListWhere(_Where)
            oProgress.ProgressIndicator.Minimum = 0
            oProgress.ProgressIndicator.Maximum = ls.Count
            oProgress.Show()
            oProgress.ShowStatus("Initializing Worksheet(s)...", False)
            oProgress.TopLevel = True
            ' The variable numbering does not follow the column order; _Cell3 holds the week ID in
            ' the third position and _Cell2 the start date in the fourth.
            Dim _Cell As Cell
            Dim _Cell1 As Cell
            Dim _Cell2 As Cell
            Dim _Cell3 As Cell
            For _Cnt = 0 To ls.Count - 1
                ' Cancelling exits through the Finally block, keeping the rows already added.
                If oProgress.IsCancelRequested() Then Exit Sub

                _Row = New Row(_Cnt)
                ' Name is used without a Nothing check. Any exception here, including one from a
                ' missing name, is rethrown to the outer handler, which shows the error dialog and
                ' ends the whole loop without adding the partial row.
                Try
                    _Item = ls(_Cnt)
                    _Cell = New Cell
                    _Cell.Value = _Item.Name.ToString
                    _Cell.CellType = CellTypeEnum.String
                    _Row.Cells.Add(_Cell)
                    _Cell1 = New Cell
                    ' Dates are stored as text through ToString, so the cell type is String rather
                    ' than a date type.
                    _Cell1.Value = _Item.EndDate.ToString
                    _Cell1.CellType = CellTypeEnum.String
                    _Row.Cells.Add(_Cell1)
                    _Cell3 = New Cell
                    _Cell3.Value = _Item.WeekID.ToString
                    _Cell3.CellType = CellTypeEnum.String
                    _Row.Cells.Add(_Cell3)
                    _Cell2 = New Cell
                    _Cell2.Value = _Item.StartDate.ToString
                    _Cell2.CellType = CellTypeEnum.String
                    _Row.Cells.Add(_Cell2)
                Catch ex As Exception
                    Throw
                End Try
                m_Table.Rows.Add(_Row)
                oProgress.ShowStatus("Adding rows... (" & _Cnt.ToString & ") Row(s) added", False)
                ' With 4 items the bar reaches 3 in the loop, and Finally then sets it to 4.
                oProgress.ProgressIndicator.Value = _Cnt
                oProgress.Refresh()
                ' Keeps the progress form responsive so the cancel request can be noticed between
                ' rows.
                System.Windows.Forms.Application.DoEvents()
            Next _Cnt
        Catch ex As Exception
            Dim _frmMessage As New ErrorDialog(ex.Message)
            _frmMessage.ShowDialog()
        Finally
            oProgress.ShowStatus("Done", False)
            oProgress.ProgressIndicator.Value = oProgress.ProgressIndicator.Maximum
            oProgress.Refresh()
            oProgress.Hide()
            oProgress.Close()
        End Try
    End Sub
End Class
