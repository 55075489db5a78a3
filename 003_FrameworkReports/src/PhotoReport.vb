Imports System.Windows.Forms
Imports Common.Reports

''' <summary>
''' Fills a "Photo" worksheet with each photo's ID, its employee's name and its file URL. Rows come
''' from the Photo records selected by FilterBy and OrderBy.
''' </summary>
Public Class PhotoReport
    Inherits XLReport
    ''' <summary>
    ''' Table of the single sheet. It is set in InitializeColumns and receives every row from
    ''' InitializeRows.
    ''' </summary>
    Private m_Table As Table

    Public Sub New()
        MyBase.new()
        MyBase.Name = "PhotoReport"

        InitializeColumns()
    End Sub

    Public Sub New(ByVal Name As String)
        MyBase.New()
        MyBase.Name = Name

        InitializeColumns()
    End Sub

    ''' <summary>
    ''' Creates three 125-wide columns. The headers "Photo", "Employee" and "File U R L" receive the
    ''' ID, the employee name and the file URL, in the order InitializeRows adds them.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeColumns()
        Dim _Sheet As New Sheet
        Dim _Column As Column

        _Sheet.Name = "Photo"
        _Sheet.Table.Name = "Photo"
        m_Table = _Sheet.Table

        _Column = New Column
        _Column.Name = "Photo"
        _Column.Index = 1
        _Column.Width = 125
        m_Table.Columns.Add(_Column)

        _Column = New Column
        _Column.Name = "Employee"
        _Column.Index = 2
        _Column.Width = 125
        m_Table.Columns.Add(_Column)


        _Column = New Column
        _Column.Name = "File U R L"
        _Column.Index = 3
        _Column.Width = 125
        m_Table.Columns.Add(_Column)

        Workbook.Worksheets.Add(_Sheet)
    End Sub

    Protected Overrides Sub InitializeRows()
        Dim _FrmProgress As New ProgressForm(Name)

        Try
            Dim _photoFacade As Database.PhotoFacade
            Dim _rowCount As Integer
            Dim _photoList As List(Of Common.Business.Photo)
            Dim _Row As Row = Nothing
            Dim _Data As String
            Dim _Photo As Common.Business.Photo
            Dim _EmployeeCell, _FileURLCell, _PhotoIDCell As Cell

            Try
                _photoFacade = New Database.PhotoFacade
                ' Excludes PhotoID 0. A non-empty FilterBy is ANDed on, and OrderBy is appended
                ' after a space exactly as given.
                _Data = "[PhotoID]<>0 "
                If FilterBy.Length > 0 Then
                    _Data &= " AND " & FilterBy
                End If

                _Data &= " "

                If OrderBy.Length > 0 Then
                    _Data &= OrderBy
                End If

                ' Fetches the whole list before the progress form appears. The bar's Maximum is
                ' then set from its Count.
                _photoList = _photoFacade.GetPhotoListWhere(_Data)

                _FrmProgress.ProgressIndicator.Minimum = 0
                _FrmProgress.ProgressIndicator.Maximum = _photoList.Count
                _FrmProgress.Show()
                _FrmProgress.ShowStatus("Initializing Worksheet(s)...", False)
                _FrmProgress.TopLevel = True

                _Row = Nothing
                _rowCount = 1

                _rowCount = 0

                ' Loops from index 0 to Count-1. An empty result adds no rows, and the Finally
                ' closes the form.
                While _rowCount <= _photoList.Count - 1
                    If _FrmProgress.IsCancelRequested() Then
                        Return
                    End If

                    _Row = New Row(_rowCount)
                    Try

                        _Photo = _photoList(_rowCount)

                        ' The ID is added first, so it sits under the "Photo" column.
                        _PhotoIDCell = New Cell
                        _PhotoIDCell.Value = _Photo.PhotoID.ToString
                        _PhotoIDCell.CellType = CellTypeEnum.String
                        _Row.Cells.Add(_PhotoIDCell)

                        _EmployeeCell = New Cell
                        ' If Employee is Nothing, the ?. operator makes the whole expression
                        ' Nothing instead of throwing. If an Employee exists but its Name is
                        ' Nothing, ToString still throws, and the Catch below swallows it.
                        _EmployeeCell.Value = _Photo.Employee?.Name.ToString
                        _EmployeeCell.CellType = CellTypeEnum.String
                        _Row.Cells.Add(_EmployeeCell)

                        _FileURLCell = New Cell
                        ' A Nothing FileURL throws here. The swallowed error leaves the row with
                        ' only its first two cells.
                        _FileURLCell.Value = _Photo.FileURL.ToString
                        _FileURLCell.CellType = CellTypeEnum.String
                        _Row.Cells.Add(_FileURLCell)

                    Catch _Ex As Exception

                    End Try

                    ' The row is added even after a swallowed error, so a bad record gives a short
                    ' row rather than stopping the report.
                    m_Table.Rows.Add(_Row)

                    _FrmProgress.ShowStatus("Adding rows... (" & _rowCount.ToString & ") Row(s) added", False)
                    _FrmProgress.ProgressIndicator.Value = _rowCount
                    _FrmProgress.Refresh()
                    ' Lets the form repaint between rows so the status text and bar stay current.
                    Application.DoEvents()

                    _rowCount += 1
                End While
            Catch _Ex As Exception
                Dim _FrmMessage As New ErrorDialog(_Ex.Message)
                _FrmMessage.ShowDialog()
            End Try

        Finally
            ' Always runs, including after a cancel return, so the form never stays open.
            _FrmProgress.ShowStatus("Done", False)
            _FrmProgress.ProgressIndicator.Value = _FrmProgress.ProgressIndicator.Maximum
            _FrmProgress.Refresh()
            _FrmProgress.Hide()
            _FrmProgress.Close()
        End Try
    End Sub
End Class
