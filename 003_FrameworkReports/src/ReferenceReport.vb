Imports System.Windows.Forms
Imports Common.Reports

''' <summary>
''' Fills a "Reference" worksheet with each Reference record's name, ID and notes, chosen by
''' FilterBy and ordered by OrderBy.
''' </summary>
Public Class ReferenceReport
    Inherits XLReport
    ''' <summary>
    ''' Table of the sheet built in InitializeColumns, to which InitializeRows appends rows.
    ''' </summary>
    Private m_Table As Table

    Public Sub New()
        MyBase.new()
        MyBase.Name = "ReferenceReport"

        InitializeColumns()
    End Sub

    ''' <summary>
    ''' Uses the given report name. The sheet and table names stay "Reference".
    ''' </summary>
    Public Sub New(ByVal Name As String)
        MyBase.New()
        MyBase.Name = Name

        InitializeColumns()
    End Sub

    ''' <summary>
    ''' Creates three 125-wide columns, indexed 1 to 3, and adds the sheet to the inherited
    ''' Workbook.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeColumns()
        Dim _Sheet As New Sheet
        Dim _Column As Column

        _Sheet.Name = "Reference"
        _Sheet.Table.Name = "Reference"
        m_Table = _Sheet.Table

        _Column = New Column
        _Column.Name = "Name"
        _Column.Index = 1
        _Column.Width = 125
        m_Table.Columns.Add(_Column)

        _Column = New Column
        _Column.Name = "Reference"
        _Column.Index = 2
        _Column.Width = 125
        m_Table.Columns.Add(_Column)


        _Column = New Column
        _Column.Name = "Notes"
        _Column.Index = 3
        _Column.Width = 125
        m_Table.Columns.Add(_Column)

        Workbook.Worksheets.Add(_Sheet)
    End Sub

    Protected Overrides Sub InitializeRows()
        Dim _FrmProgress As New ProgressForm(Name)

        Try
            Dim _referenceFacade As Database.ReferenceFacade
            Dim _rowCount As Integer
            Dim _referenceList As List(Of Common.Business.Reference)
            Dim _Row As Row = Nothing
            Dim _Data As String
            Dim _Reference As Common.Business.Reference
            Dim _NotesCell, _ReferenceIDCell, _NameCell As Cell

            Try
                _referenceFacade = New Database.ReferenceFacade
                ' Excludes ReferenceID 0. FilterBy "[Name]<>''" with an empty OrderBy yields
                ' "[ReferenceID]<>0  AND [Name]<>'' ".
                _Data = "[ReferenceID]<>0 "
                If FilterBy.Length > 0 Then
                    _Data &= " AND " & FilterBy
                End If

                _Data &= " "

                If OrderBy.Length > 0 Then
                    _Data &= OrderBy
                End If

                ' A failure here skips straight to the error dialog. The Finally then still closes
                ' the progress form.
                _referenceList = _referenceFacade.GetReferenceListWhere(_Data)

                _FrmProgress.ProgressIndicator.Minimum = 0
                _FrmProgress.ProgressIndicator.Maximum = _referenceList.Count
                _FrmProgress.Show()
                _FrmProgress.ShowStatus("Initializing Worksheet(s)...", False)
                _FrmProgress.TopLevel = True

                _Row = Nothing
                _rowCount = 1

                _rowCount = 0

                ' Runs from index 0 to Count-1, checking for cancel before each row.
                While _rowCount <= _referenceList.Count - 1
                    If _FrmProgress.IsCancelRequested() Then
                        Return
                    End If

                    _Row = New Row(_rowCount)
                    Try

                        _Reference = _referenceList(_rowCount)

                        _NameCell = New Cell
                        ' The two-argument If returns String.Empty when Name is Nothing, so
                        ' ToString never runs on Nothing.
                        _NameCell.Value = If(_Reference.Name, String.Empty).ToString
                        _NameCell.CellType = CellTypeEnum.String
                        _Row.Cells.Add(_NameCell)

                        ' Added second, so the ID falls under the "Reference" column.
                        _ReferenceIDCell = New Cell
                        _ReferenceIDCell.Value = _Reference.ReferenceID.ToString
                        _ReferenceIDCell.CellType = CellTypeEnum.String
                        _Row.Cells.Add(_ReferenceIDCell)

                        _NotesCell = New Cell
                        ' Same coalescing as Name: a Nothing Notes value becomes "".
                        _NotesCell.Value = If(_Reference.Notes, String.Empty).ToString
                        _NotesCell.CellType = CellTypeEnum.String
                        _Row.Cells.Add(_NotesCell)

                    Catch _Ex As Exception

                    End Try

                    ' Added whether or not filling the cells threw, since the Catch above swallows
                    ' the error.
                    m_Table.Rows.Add(_Row)

                    _FrmProgress.ShowStatus("Adding rows... (" & _rowCount.ToString & ") Row(s) added", False)
                    _FrmProgress.ProgressIndicator.Value = _rowCount
                    _FrmProgress.Refresh()
                    ' Processes pending window messages so the progress form repaints between
                    ' rows.
                    Application.DoEvents()

                    _rowCount += 1
                End While
            Catch _Ex As Exception
                Dim _FrmMessage As New ErrorDialog(_Ex.Message)
                _FrmMessage.ShowDialog()
            End Try

        Finally
            ' Always runs, including after a cancel return. It fills the bar, then hides and
            ' closes the form.
            _FrmProgress.ShowStatus("Done", False)
            _FrmProgress.ProgressIndicator.Value = _FrmProgress.ProgressIndicator.Maximum
            _FrmProgress.Refresh()
            _FrmProgress.Hide()
            _FrmProgress.Close()
        End Try
    End Sub
End Class
