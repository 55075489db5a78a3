Imports Common.Reports
Public Class WageTypeReport
    Inherits XLReport
    ''' <summary>
    ''' Table of the WageType sheet, kept so InitializeRows appends rows to the same table that
    ''' InitializeColumns registered in the workbook.
    ''' </summary>
    Dim m_Table As Table
    ''' <summary>
    ''' Both constructors build the sheet and its columns at once, so the workbook holds the headed,
    ''' empty sheet as soon as construction ends.
    ''' </summary>
    Public Sub New()
        Name = "WageTypeReport"
        InitializeColumns()
    End Sub
    Public Sub New(ByVal Name As String)
        Me.Name = Name
        InitializeColumns()
    End Sub
    ''' <summary>
    ''' The debugger steps over this method. Column indexes 1 to 3 fix the order in which
    ''' InitializeRows must add cells: name, wage type ID, description.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeColumns()
        Dim _WageType As New Sheet
        _WageType.Name = "WageType"
        _WageType.Table.Name = "WageType"
        m_Table = _WageType.Table
        Dim _Col As Column
        _Col = New Column
        _Col.Name = "Name"
        _Col.Index = 1
        _Col.Width = 125
        m_Table.Columns.Add(_Col)
        _Col = New Column
        _Col.Name = "Wage Type"
        _Col.Index = 2
        _Col.Width = 125
        m_Table.Columns.Add(_Col)
        _Col = New Column
        _Col.Name = "Description"
        _Col.Index = 3
        _Col.Width = 125
        m_Table.Columns.Add(_Col)
        Workbook.Worksheets.Add(_WageType)
    End Sub
    Protected Overrides Sub InitializeRows()
        Dim oProgress As New ProgressForm(Name)
        Try
            Dim _f As New Database.WageTypeFacade
            Dim _Cnt As Int32
            Dim _Item As Common.Business.wagetype
            Dim ls As List(Of Common.Business.wagetype) = Nothing
            Dim _Row As Row = Nothing
            ' Row 0 is always excluded. FilterBy is joined with AND, and OrderBy is appended
            ' verbatim after a space. For example, FilterBy "Code='A'" with an empty OrderBy gives
            ' "[WageTypeID]<>0  AND Code='A' ".
            Dim _Where As String = "[WageTypeID]<>0 "
            If Me.FilterBy.Length > 0 Then _Where = _Where & " AND " & Me.FilterBy
            _Where = _Where & " "
            If Me.OrderBy.Length > 0 Then _Where = _Where & Me.OrderBy
            ls = _f.GetWageTypeListWhere(_Where)
            oProgress.ProgressIndicator.Minimum = 0
            oProgress.ProgressIndicator.Maximum = ls.Count
            oProgress.Show()
            oProgress.ShowStatus("Initializing Worksheet(s)...", False)
            oProgress.TopLevel = True
            Dim _Cell As Cell
            Dim _Cell1 As Cell
            Dim _Cell2 As Cell
            For _Cnt = 0 To ls.Count - 1
                ' Exit Sub still runs the Finally block, so the form closes and the rows added so
                ' far stay in the table.
                If oProgress.IsCancelRequested() Then Exit Sub

                _Row = New Row(_Cnt)
                ' If building a cell fails, the exception is dropped and the row is still added,
                ' holding only the cells made before the failure.
                Try
                    _Item = ls(_Cnt)
                    _Cell = New Cell
                    ' A Nothing name or description becomes an empty string, so the row keeps all
                    ' three cells.
                    _Cell.Value = If(_Item.Name Is Nothing, "", _Item.Name.ToString)
                    _Cell.CellType = CellTypeEnum.String
                    _Row.Cells.Add(_Cell)
                    _Cell1 = New Cell
                    _Cell1.Value = _Item.WageTypeID.ToString
                    _Cell1.CellType = CellTypeEnum.String
                    _Row.Cells.Add(_Cell1)
                    _Cell2 = New Cell
                    _Cell2.Value = If(_Item.Description Is Nothing, "", _Item.Description.ToString)
                    _Cell2.CellType = CellTypeEnum.String
                    _Row.Cells.Add(_Cell2)
                Catch ex As Exception
                End Try
                m_Table.Rows.Add(_Row)
                oProgress.ShowStatus("Adding rows... (" & _Cnt.ToString & ") Row(s) added", False)
                ' _Cnt is zero-based, so with 3 items the status reads 0, 1, 2 and the bar stops
                ' at 2 until Finally sets it to Maximum (3).
                oProgress.ProgressIndicator.Value = _Cnt
                oProgress.Refresh()
                ' Pumps pending window messages so the form repaints and a cancel click can be
                ' handled before the next iteration's check.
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
