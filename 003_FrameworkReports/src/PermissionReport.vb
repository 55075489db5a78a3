Imports System.Windows.Forms
Imports Common.Reports

''' <summary>
''' Fills a "Permission" worksheet with one row per Permission record. Each row holds the name, the
''' ID and five Allow values, all written as text.
''' </summary>
Public Class PermissionReport
    Inherits XLReport
    ''' <summary>
    ''' The sheet's table, captured in InitializeColumns and filled by InitializeRows.
    ''' </summary>
    Private m_Table As Table

    Public Sub New()
        MyBase.new()
        MyBase.Name = "PermissionReport"

        InitializeColumns()
    End Sub

    ''' <summary>
    ''' Overrides only the report name. The sheet keeps its fixed "Permission" name.
    ''' </summary>
    Public Sub New(ByVal Name As String)
        MyBase.New()
        MyBase.Name = Name

        InitializeColumns()
    End Sub

    ''' <summary>
    ''' Lays out seven columns, indexed 1 to 7, each 125 wide. InitializeRows adds seven cells per
    ''' row in this same order, so keep the two lists in step when adding or moving a column.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeColumns()
        Dim _Sheet As New Sheet
        Dim _Column As Column

        _Sheet.Name = "Permission"
        _Sheet.Table.Name = "Permission"
        m_Table = _Sheet.Table

        _Column = New Column
        _Column.Name = "Name"
        _Column.Index = 1
        _Column.Width = 125
        m_Table.Columns.Add(_Column)

        _Column = New Column
        _Column.Name = "Permission"
        _Column.Index = 2
        _Column.Width = 125
        m_Table.Columns.Add(_Column)

        _Column = New Column
        _Column.Name = "Allow Create"
        _Column.Index = 3
        _Column.Width = 125
        m_Table.Columns.Add(_Column)

        _Column = New Column
        _Column.Name = "Allow Delete"
        _Column.Index = 4
        _Column.Width = 125
        m_Table.Columns.Add(_Column)

        _Column = New Column
        _Column.Name = "Allow Reports"
        _Column.Index = 5
        _Column.Width = 125
        m_Table.Columns.Add(_Column)

        _Column = New Column
        _Column.Name = "Allow Retrieve"
        _Column.Index = 6
        _Column.Width = 125
        m_Table.Columns.Add(_Column)

        _Column = New Column
        _Column.Name = "Allow Update"
        _Column.Index = 7
        _Column.Width = 125
        m_Table.Columns.Add(_Column)

        Workbook.Worksheets.Add(_Sheet)
    End Sub

    Protected Overrides Sub InitializeRows()
        ' Built outside the outer Try so that the Finally can always hide and close it.
        Dim _FrmProgress As New ProgressForm(Name)

        Try
            Dim _permissionFacade As Database.PermissionFacade
            Dim _rowCount As Integer
            Dim _permissionList As List(Of Common.Business.Permission)
            Dim _Row As Row = Nothing
            Dim _Data As String
            Dim _Permission As Common.Business.Permission
            Dim _AllowCreateCell, _AllowDeleteCell, _AllowReportsCell, _AllowRetrieveCell, _AllowUpdateCell As Cell
            Dim _PermissionIDCell, _NameCell As Cell

            Try
                _permissionFacade = New Database.PermissionFacade
                ' Starts from "[PermissionID]<>0 ". With FilterBy "[Name]='A'" and OrderBy "X",
                ' the facade receives "[PermissionID]<>0  AND [Name]='A' X".
                _Data = "[PermissionID]<>0 "
                If FilterBy.Length > 0 Then
                    _Data &= " AND " & FilterBy
                End If

                _Data &= " "

                If OrderBy.Length > 0 Then
                    _Data &= OrderBy
                End If

                ' If this call throws, control goes to the error dialog before the progress form
                ' is shown. The Finally still runs on the unshown form.
                _permissionList = _permissionFacade.GetPermissionListWhere(_Data)

                _FrmProgress.ProgressIndicator.Minimum = 0
                _FrmProgress.ProgressIndicator.Maximum = _permissionList.Count
                _FrmProgress.Show()
                _FrmProgress.ShowStatus("Initializing Worksheet(s)...", False)
                _FrmProgress.TopLevel = True

                _Row = Nothing
                _rowCount = 1

                _rowCount = 0

                ' Each index from 0 to Count-1 becomes one row. The cancel check runs before each
                ' row, so a cancel keeps the rows already added.
                While _rowCount <= _permissionList.Count - 1
                    If _FrmProgress.IsCancelRequested() Then
                        Return
                    End If

                    _Row = New Row(_rowCount)
                    Try

                        _Permission = _permissionList(_rowCount)

                        _NameCell = New Cell
                        ' A Nothing Name makes ToString throw here, and the rethrow below stops
                        ' the whole report at this record.
                        _NameCell.Value = _Permission.Name.ToString
                        _NameCell.CellType = CellTypeEnum.String
                        _Row.Cells.Add(_NameCell)


                        ' Added second, so the ID appears under the "Permission" column.
                        _PermissionIDCell = New Cell
                        _PermissionIDCell.Value = _Permission.PermissionID.ToString
                        _PermissionIDCell.CellType = CellTypeEnum.String
                        _Row.Cells.Add(_PermissionIDCell)

                        ' Each Allow value is stored through its own ToString and typed as a
                        ' string cell.
                        _AllowCreateCell = New Cell
                        _AllowCreateCell.Value = _Permission.AllowCreate.ToString
                        _AllowCreateCell.CellType = CellTypeEnum.String
                        _Row.Cells.Add(_AllowCreateCell)

                        _AllowDeleteCell = New Cell
                        _AllowDeleteCell.Value = _Permission.AllowDelete.ToString
                        _AllowDeleteCell.CellType = CellTypeEnum.String
                        _Row.Cells.Add(_AllowDeleteCell)

                        _AllowReportsCell = New Cell
                        _AllowReportsCell.Value = _Permission.AllowReports.ToString
                        _AllowReportsCell.CellType = CellTypeEnum.String
                        _Row.Cells.Add(_AllowReportsCell)

                        _AllowRetrieveCell = New Cell
                        _AllowRetrieveCell.Value = _Permission.AllowRetrieve.ToString
                        _AllowRetrieveCell.CellType = CellTypeEnum.String
                        _Row.Cells.Add(_AllowRetrieveCell)

                        _AllowUpdateCell = New Cell
                        _AllowUpdateCell.Value = _Permission.AllowUpdate.ToString
                        _AllowUpdateCell.CellType = CellTypeEnum.String
                        _Row.Cells.Add(_AllowUpdateCell)
                    Catch _Ex As Exception
                        ' Rethrows to the outer Catch. The row in progress is dropped, the loop
                        ' stops, and the error dialog shows the message.
                        Throw
                    End Try

                    m_Table.Rows.Add(_Row)

                    ' The status shows the zero-based index, so after the first row it reads "(0)
                    ' Row(s) added".
                    _FrmProgress.ShowStatus("Adding rows... (" & _rowCount.ToString & ") Row(s) added", False)
                    _FrmProgress.ProgressIndicator.Value = _rowCount
                    _FrmProgress.Refresh()
                    Application.DoEvents()

                    _rowCount += 1
                End While
            Catch _Ex As Exception
                Dim _FrmMessage As New ErrorDialog(_Ex.Message)
                _FrmMessage.ShowDialog()
            End Try

        Finally
            ' Runs after normal completion, after a cancel return, or after the error dialog
            ' closes. It sets the bar to full, then hides and closes the form.
            _FrmProgress.ShowStatus("Done", False)
            _FrmProgress.ProgressIndicator.Value = _FrmProgress.ProgressIndicator.Maximum
            _FrmProgress.Refresh()
            _FrmProgress.Hide()
            _FrmProgress.Close()
        End Try
    End Sub
End Class
