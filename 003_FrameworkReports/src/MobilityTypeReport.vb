Imports System.Windows.Forms
Imports Common.Reports

''' <summary>
''' Produces a "MobilityType" worksheet. Its two columns are fixed at construction, and its rows
''' come from the MobilityType records that match the report's FilterBy and OrderBy.
''' </summary>
Public Class MobilityTypeReport
    Inherits XLReport
    ''' <summary>
    ''' Set by InitializeColumns to the sheet's table. InitializeRows adds each row here.
    ''' </summary>
    Private m_Table As Table

    Public Sub New()
        MyBase.new()
        MyBase.Name = "MobilityTypeReport"

        InitializeColumns()
    End Sub

    ''' <summary>
    ''' Lets the caller choose the report name. The sheet and table are still named "MobilityType".
    ''' </summary>
    Public Sub New(ByVal Name As String)
        MyBase.New()
        MyBase.Name = Name

        InitializeColumns()
    End Sub

    ''' <summary>
    ''' Defines the two columns in display order and then adds the sheet to the inherited Workbook.
    ''' The debugger steps over this method.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeColumns()
        Dim _Sheet As New Sheet
        Dim _Column As Column

        _Sheet.Name = "MobilityType"
        _Sheet.Table.Name = "MobilityType"
        m_Table = _Sheet.Table

        _Column = New Column
        _Column.Name = "Name"
        _Column.Index = 1
        _Column.Width = 125
        m_Table.Columns.Add(_Column)

        _Column = New Column
        _Column.Name = "Mobility Type"
        _Column.Index = 2
        _Column.Width = 125
        m_Table.Columns.Add(_Column)

        Workbook.Worksheets.Add(_Sheet)
    End Sub

    Protected Overrides Sub InitializeRows()
        ' Created before the outer Try so that the Finally can close it whether the loop ends, is
        ' cancelled or fails.
        Dim _FrmProgress As New ProgressForm(Name)

        Try
            Dim _mobilitytypeFacade As Database.MobilityTypeFacade
            Dim _rowCount As Integer
            Dim _mobilitytypeList As List(Of Common.Business.MobilityType)
            Dim _Row As Row = Nothing
            Dim _Data As String
            Dim _MobilityType As Common.Business.MobilityType
            Dim _MobilityTypeIDCell, _NameCell As Cell

            Try
                _mobilitytypeFacade = New Database.MobilityTypeFacade
                ' Records with ID 0 are excluded. FilterBy and OrderBy are pasted in as text, so
                ' each must already be a valid fragment of the facade's where text. If either is
                ' Nothing, reading Length throws, and the error dialog below reports it.
                _Data = "[MobilityTypeID]<>0 "
                If FilterBy.Length > 0 Then
                    _Data &= " AND " & FilterBy
                End If

                _Data &= " "

                If OrderBy.Length > 0 Then
                    _Data &= OrderBy
                End If

                _mobilitytypeList = _mobilitytypeFacade.GetMobilityTypeListWhere(_Data)

                _FrmProgress.ProgressIndicator.Minimum = 0
                ' The bar runs from 0 to the record count. Each row sets it to its zero-based
                ' index, and the Finally pushes it to Maximum.
                _FrmProgress.ProgressIndicator.Maximum = _mobilitytypeList.Count
                _FrmProgress.Show()
                _FrmProgress.ShowStatus("Initializing Worksheet(s)...", False)
                _FrmProgress.TopLevel = True

                _Row = Nothing
                _rowCount = 1

                _rowCount = 0

                While _rowCount <= _mobilitytypeList.Count - 1
                    If _FrmProgress.IsCancelRequested() Then
                        Return
                    End If

                    _Row = New Row(_rowCount)
                    Try

                        _MobilityType = _mobilitytypeList(_rowCount)

                        _NameCell = New Cell
                        ' Concatenating with String.Empty turns a Nothing Name into "".
                        _NameCell.Value = _MobilityType.Name & String.Empty
                        _NameCell.CellType = CellTypeEnum.String
                        _Row.Cells.Add(_NameCell)


                        ' Added second, so the ID sits under the "Mobility Type" column.
                        _MobilityTypeIDCell = New Cell
                        _MobilityTypeIDCell.Value = _MobilityType.MobilityTypeID.ToString
                        _MobilityTypeIDCell.CellType = CellTypeEnum.String
                        _Row.Cells.Add(_MobilityTypeIDCell)
                    Catch _Ex As Exception
                        ' Rethrowing ends the loop. The half-built row is never added, earlier
                        ' rows stay, and the outer Catch shows the message.
                        Throw
                    End Try

                    m_Table.Rows.Add(_Row)

                    _FrmProgress.ShowStatus("Adding rows... (" & _rowCount.ToString & ") Row(s) added", False)
                    _FrmProgress.ProgressIndicator.Value = _rowCount
                    _FrmProgress.Refresh()
                    ' Pumps pending window messages between rows so the progress form repaints and
                    ' can take input.
                    Application.DoEvents()

                    _rowCount += 1
                End While
            Catch _Ex As Exception
                Dim _FrmMessage As New ErrorDialog(_Ex.Message)
                _FrmMessage.ShowDialog()
            End Try

        Finally
            _FrmProgress.ShowStatus("Done", False)
            _FrmProgress.ProgressIndicator.Value = _FrmProgress.ProgressIndicator.Maximum
            _FrmProgress.Refresh()
            _FrmProgress.Hide()
            _FrmProgress.Close()
        End Try
    End Sub
End Class
