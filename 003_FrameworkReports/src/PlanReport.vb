Imports System.Windows.Forms
Imports Common.Reports

''' <summary>
''' Builds a "Plan" worksheet with each Plan record's name and ID, selected by the report's FilterBy
''' and OrderBy.
''' </summary>
Public Class PlanReport
	Inherits XLReport
	''' <summary>
	''' The sheet's table, set during construction and filled by InitializeRows.
	''' </summary>
	Private m_Table As Table

	Public Sub New()
		MyBase.new()
		MyBase.Name = "PlanReport"

		InitializeColumns()
	End Sub

	Public Sub New(ByVal Name As String)
		MyBase.New()
		MyBase.Name = Name

		InitializeColumns()
	End Sub

	''' <summary>
	''' Adds two 125-wide columns and registers the sheet with the Workbook. Both constructors run
	''' this after setting Name.
	''' </summary>
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeColumns()
		Dim _Sheet As New Sheet
		Dim _Column As Column

		_Sheet.Name = "Plan"
		_Sheet.Table.Name = "Plan"
		m_Table = _Sheet.Table

		_Column = New Column
		_Column.Name = "Name"
		_Column.Index = 1
		_Column.Width = 125
		m_Table.Columns.Add(_Column)

		_Column = New Column
		_Column.Name = "Plan"
		_Column.Index = 2
		_Column.Width = 125
		m_Table.Columns.Add(_Column)

		Workbook.Worksheets.Add(_Sheet)
	End Sub

	Protected Overrides Sub InitializeRows()
		Dim _FrmProgress As New ProgressForm(Name)

		Try
			Dim _PlanFacade As Database.PlanFacade
			Dim _Rowcount As Integer
			Dim _planList As List(Of Common.Business.Plan)
			Dim _Row As Row = Nothing
			Dim _Date As String
			Dim _Plan As Common.Business.Plan
			Dim _PlanIDCell, _NameCell As Cell

			Try
				_PlanFacade = New Database.PlanFacade
				' Excludes PlanID 0, ANDs in FilterBy if present, and appends OrderBy after a
				' space.
				_Date = "[PlanID]<>0 "
				If FilterBy.Length > 0 Then
					_Date &= " AND " & FilterBy
				End If

				_Date &= " "

				If OrderBy.Length > 0 Then
					_Date &= OrderBy
				End If

				_planList = _PlanFacade.GetPlanListWhere(_Date)

				_FrmProgress.ProgressIndicator.Minimum = 0
				_FrmProgress.ProgressIndicator.Maximum = _planList.Count
				_FrmProgress.Show()
				_FrmProgress.ShowStatus("Initializing Worksheet(s)...", False)
				_FrmProgress.TopLevel = True

				_Row = Nothing
				_Rowcount = 1

				_Rowcount = 0

				' Visits each index from 0 to Count-1. A cancel returns through the Finally and
				' keeps the rows built so far.
				While _Rowcount <= _planList.Count - 1
					If _FrmProgress.IsCancelRequested() Then
						Return
					End If

					_Row = New Row(_Rowcount)
					Try

						_Plan = _planList(_Rowcount)

						_NameCell = New Cell
						' A Nothing Name throws here and is rethrown below, ending the report at
						' this record.
						_NameCell.Value = _Plan.Name.ToString
						_NameCell.CellType = CellTypeEnum.String
						_Row.Cells.Add(_NameCell)


						_PlanIDCell = New Cell
						' The ID cell comes second and so falls under the "Plan" column.
						_PlanIDCell.Value = _Plan.PlanID.ToString
						_PlanIDCell.CellType = CellTypeEnum.String
						_Row.Cells.Add(_PlanIDCell)
					Catch _Ex As Exception
						' Sends the error to the outer Catch. The current row is not added, and
						' the error dialog shows the message.
						Throw

					End Try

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
			' Fills the bar and closes the form on every exit path.
			_FrmProgress.ShowStatus("Done", False)
			_FrmProgress.ProgressIndicator.Value = _FrmProgress.ProgressIndicator.Maximum
			_FrmProgress.Refresh()
			_FrmProgress.Hide()
			_FrmProgress.Close()
		End Try
	End Sub
End Class
