Imports Common.Reports
Public Class WeekDayReport
    Inherits XLReport
    ''' <summary>
    ''' Table of the WeekDay sheet, filled later by InitializeRows.
    ''' </summary>
    Dim m_Table As Table
    ''' <summary>
    ''' Each constructor sets the report name and adds the WeekDay sheet with its two headers to the
    ''' workbook.
    ''' </summary>
    Public Sub New()
        Name = "WeekDayReport"
        InitializeColumns()
    End Sub
    Public Sub New(ByVal Name As String)
        Me.Name = Name
        InitializeColumns()
    End Sub
    ''' <summary>
    ''' The debugger steps over this method. Column 1 holds the name and column 2 the week day ID,
    ''' which is the order InitializeRows adds cells in.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeColumns()
        Dim _WeekDay As New Sheet
        _WeekDay.Name = "WeekDay"
        _WeekDay.Table.Name = "WeekDay"
        m_Table = _WeekDay.Table
        Dim _Col As Column
        _Col = New Column
        _Col.Name = "Name"
        _Col.Index = 1
        _Col.Width = 125
        m_Table.Columns.Add(_Col)
        _Col = New Column
        _Col.Name = "Week Day"
        _Col.Index = 2
        _Col.Width = 125
        m_Table.Columns.Add(_Col)
        Workbook.Worksheets.Add(_WeekDay)
    End Sub
    Protected Overrides Sub InitializeRows()
        Dim oProgress As New ProgressForm(Name)
        Try
            Dim _f As New Database.WeekDayFacade
            Dim _Cnt As Int32
            Dim _Item As Common.Business.WeekDay
            Dim ls As List(Of Common.Business.WeekDay) = Nothing
            Dim _Row As Row = Nothing
            ' The query text always excludes ID 0. A non-empty FilterBy is ANDed on, and OrderBy
            ' follows after a space. For example, an empty filter with OrderBy "X" gives
            ' "[WeekDayID]<>0  X".
            Dim _Where As String = "[WeekDayID]<>0 "
            If Me.FilterBy.Length > 0 Then _Where = _Where & " AND " & Me.FilterBy
            _Where = _Where & " "
            If Me.OrderBy.Length > 0 Then _Where = _Where & Me.OrderBy
            ls = _f.GetWeekDayListWhere(_Where)
            oProgress.ProgressIndicator.Minimum = 0
            oProgress.ProgressIndicator.Maximum = ls.Count
            oProgress.Show()
            oProgress.ShowStatus("Initializing Worksheet(s)...", False)
            oProgress.TopLevel = True
            Dim _Cell As Cell
            Dim _Cell1 As Cell
            For _Cnt = 0 To ls.Count - 1
                ' Cancelling leaves through Exit Sub, and the Finally block still hides and closes
                ' the progress form.
                If oProgress.IsCancelRequested() Then Exit Sub

                _Row = New Row(_Cnt)
                ' Errors inside this block are swallowed, so a failing item yields a row with
                ' fewer than two cells instead of stopping the report.
                Try
                    _Item = ls(_Cnt)
                    _Cell = New Cell
                    _Cell.Value = If(_Item.Name Is Nothing, String.Empty, _Item.Name.ToString)
                    _Cell.CellType = CellTypeEnum.String
                    _Row.Cells.Add(_Cell)
                    _Cell1 = New Cell
                    _Cell1.Value = _Item.WeekDayID.ToString
                    _Cell1.CellType = CellTypeEnum.String
                    _Row.Cells.Add(_Cell1)
                Catch ex As Exception
                End Try
                m_Table.Rows.Add(_Row)
                oProgress.ShowStatus("Adding rows... (" & _Cnt.ToString & ") Row(s) added", False)
                ' The bar tracks the zero-based counter, so its last loop value is Count-1.
                oProgress.ProgressIndicator.Value = _Cnt
                oProgress.Refresh()
                ' Lets the progress form repaint and process input while the loop runs on the UI
                ' thread.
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
