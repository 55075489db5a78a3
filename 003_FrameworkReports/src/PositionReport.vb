Imports System.Windows.Forms
Imports Common.Reports

''' <summary>
''' Produces a "Position" worksheet with each Position record's name, ID, base salary, description,
''' grade and points. Rows come from the facade's filtered and ordered list.
''' </summary>
Public Class PositionReport
	Inherits XLReport
	''' <summary>
	''' Set in InitializeColumns and appended to by InitializeRows.
	''' </summary>
	Private m_Table As Table

	Public Sub New()
		MyBase.new()
		MyBase.Name = "PositionReport"

		InitializeColumns()
	End Sub

	Public Sub New(ByVal Name As String)
		MyBase.New()
		MyBase.Name = Name

		InitializeColumns()
	End Sub

	''' <summary>
	''' Six columns, indexed 1 to 6 at width 125. InitializeRows adds six cells per row in this
	''' order, so a column change needs a matching cell change.
	''' </summary>
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeColumns()
		Dim _Sheet As New Sheet
		Dim _Column As Column

		_Sheet.Name = "Position"
		_Sheet.Table.Name = "Position"
		m_Table = _Sheet.Table

		_Column = New Column
		_Column.Name = "Name"
		_Column.Index = 1
		_Column.Width = 125
		m_Table.Columns.Add(_Column)

		_Column = New Column
		_Column.Name = "Position"
		_Column.Index = 2
		_Column.Width = 125
		m_Table.Columns.Add(_Column)

		_Column = New Column
		_Column.Name = "Base Salary"
		_Column.Index = 3
		_Column.Width = 125
		m_Table.Columns.Add(_Column)

		_Column = New Column
		_Column.Name = "Description"
		_Column.Index = 4
		_Column.Width = 125
		m_Table.Columns.Add(_Column)

		_Column = New Column
		_Column.Name = "Grade"
		_Column.Index = 5
		_Column.Width = 125
		m_Table.Columns.Add(_Column)

		_Column = New Column
		_Column.Name = "Points"
		_Column.Index = 6
		_Column.Width = 125
		m_Table.Columns.Add(_Column)

		Workbook.Worksheets.Add(_Sheet)
	End Sub

	Protected Overrides Sub InitializeRows()
		Dim _FrmProgress As New ProgressForm(Name)

		Try
			Dim _positionFacade As Database.PositionFacade
			Dim _Rowcount As Integer
			Dim _positionList As List(Of Common.Business.Position)
			Dim _Row As Row = Nothing
			Dim _Date As String
			Dim _BaseSalaryCell As Cell
			Dim _Position As Common.Business.Position
			Dim _DescriptionCell, _GradeCell, _PointsCell, _PositionIDCell, _NameCell As Cell

			Try
				_positionFacade = New Database.PositionFacade
				' Base condition excludes PositionID 0. FilterBy is added with " AND ", and
				' OrderBy is added after a space as given.
				_Date = "[PositionID]<>0 "
				If FilterBy.Length > 0 Then
					_Date &= " AND " & FilterBy
				End If

				_Date &= " "

				If OrderBy.Length > 0 Then
					_Date &= OrderBy
				End If

				_positionList = _positionFacade.GetPositionListWhere(_Date)

				_FrmProgress.ProgressIndicator.Minimum = 0
				' The bar spans 0 to the record count. Each row sets it to its zero-based index,
				' and the Finally sets it to Maximum.
				_FrmProgress.ProgressIndicator.Maximum = _positionList.Count
				_FrmProgress.Show()
				_FrmProgress.ShowStatus("Initializing Worksheet(s)...", False)
				_FrmProgress.TopLevel = True

				_Row = Nothing
				_Rowcount = 1

				_Rowcount = 0

				' Stops early on a cancel request. The Finally still runs, and rows already in
				' m_Table are kept.
				While _Rowcount <= _positionList.Count - 1
					If _FrmProgress.IsCancelRequested() Then
						Return
					End If

					_Row = New Row(_Rowcount)
					Try

						_Position = _positionList(_Rowcount)

						_NameCell = New Cell
						' A Nothing Name is written as "".
						_NameCell.Value = If(_Position.Name Is Nothing, "", _Position.Name.ToString)
						_NameCell.CellType = CellTypeEnum.String
						_Row.Cells.Add(_NameCell)


						' Added second, so the ID sits under the "Position" column.
						_PositionIDCell = New Cell
						_PositionIDCell.Value = _Position.PositionID.ToString
						_PositionIDCell.CellType = CellTypeEnum.String
						_Row.Cells.Add(_PositionIDCell)

						_BaseSalaryCell = New Cell
						_BaseSalaryCell.Value = _Position.BaseSalary.ToString
						_BaseSalaryCell.CellType = CellTypeEnum.String
						_Row.Cells.Add(_BaseSalaryCell)

						_DescriptionCell = New Cell
						' A Nothing Description is written as "", matching the Name handling.
						_DescriptionCell.Value = If(_Position.Description Is Nothing, "", _Position.Description.ToString)
						_DescriptionCell.CellType = CellTypeEnum.String
						_Row.Cells.Add(_DescriptionCell)

						_GradeCell = New Cell
						' Grade and Points are converted with ToString and have no Nothing check.
						' A throw here is swallowed, leaving the row without its later cells.
						_GradeCell.Value = _Position.Grade.ToString
						_GradeCell.CellType = CellTypeEnum.String
						_Row.Cells.Add(_GradeCell)

						_PointsCell = New Cell
						_PointsCell.Value = _Position.Points.ToString
						_PointsCell.CellType = CellTypeEnum.String
						_Row.Cells.Add(_PointsCell)
					Catch _Ex As Exception

					End Try

					' Reached even after a swallowed error, so a partial row is still added.
					m_Table.Rows.Add(_Row)

					_FrmProgress.ShowStatus("Adding rows... (" & _Rowcount.ToString & ") Row(s) added", False)
					_FrmProgress.ProgressIndicator.Value = _Rowcount
					_FrmProgress.Refresh()
					Application.DoEvents()

					_Rowcount += 1
				End While
			Catch _Ex As Exception
				Dim _FrmMessage As New ErrorDialog(_Ex.Message)
				_FrmMessage.ShowDialog()
			End Try

		Finally
			' Runs on completion, on cancel and after an error dialog, then closes the form.
			_FrmProgress.ShowStatus("Done", False)
			_FrmProgress.ProgressIndicator.Value = _FrmProgress.ProgressIndicator.Maximum
			_FrmProgress.Refresh()
			_FrmProgress.Hide()
			_FrmProgress.Close()
		End Try
	End Sub
End Class
