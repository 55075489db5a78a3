Imports Common.Business
Imports Common.Reports
Imports Database


''' <summary>
''' Builds a one-sheet "Laborer" report with two columns, name and ID, filled from LaborerFacade.
''' The constructors set up the columns and keep the sheet's table in m_Table. InitializeRows then
''' queries with a where clause built from FilterBy and OrderBy and appends one row per laborer,
''' while a ProgressForm shows progress and allows cancelling. Any error while building a row ends
''' the whole load and is reported in a dialog.
''' </summary>
Public Class LaborerReport
  Inherits XLReport

  ''' <summary>
  ''' Filled in by InitializeColumns and appended to by InitializeRows.
  ''' </summary>
  Private m_Table As Common.Reports.Table

  ''' <summary>
  ''' The sheet must exist before rows are built, so each constructor lays out the columns
  ''' immediately.
  ''' </summary>
  Sub New()
    MyBase.New()
    Me.Name = "LaborerReport"
    InitializeColumns()
  End Sub

  Sub New(ByVal Name As String)
    MyBase.New()
    Me.Name = Name
    InitializeColumns()
  End Sub


''' <summary>
''' Columns are added in the same order as the cells in each row: Name first, then the ID under the
''' "Laborer" heading.
''' </summary>
<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeColumns()

    Dim cName As Column
    Dim cLaborer As Column

    Dim ws As New Sheet
    ws.Name = "Laborer"
    ws.Table.Name = "Laborer"

    m_Table = ws.Table

    cName = New Column
    cName.Name = "Name"
    cName.Index = 1
    cName.Width = 125
    m_Table.Columns.Add(cName)

    cLaborer = New Column
    cLaborer.Name = "Laborer"
    cLaborer.Index = 2
    cLaborer.Width = 125
    m_Table.Columns.Add(cLaborer)

    Me.Workbook.Worksheets.Add(ws)

  End Sub

  '----------------------------------------------------------------------------
  ' InitializeRows()
  '----------------------------------------------------------------------------
  Protected Overrides Sub InitializeRows()

    Dim f As Database.LaborerFacade
    Dim i As Integer
    Dim oLaborerList As List(Of Laborer)
    Dim r As Row
    Dim Where As String
    Dim oLaborer As Laborer
    Dim cName As Cell
    Dim cLaborerID As Cell
    Dim ex As Exception
    Dim frm As New ProgressForm(Me.Name)

    Try

      'Instantiate Data Access Object
      f = New Database.LaborerFacade

      ' For example, an empty FilterBy and OrderBy "ORDER BY [Name]" give "[LaborerID]<>0  ORDER
      ' BY [Name]". Both values must be non-Nothing strings.
      Where = "[LaborerID]<>0 "
      If Me.FilterBy.Length > 0 Then
        Where &= " AND " & Me.FilterBy
      End If
      Where &= " "
      If Me.OrderBy.Length > 0 Then
        Where &= Me.OrderBy
      End If

      'Retrieve List of Business objects 
      oLaborerList = f.GetLaborerListWhere(Where)

      'Configure ProgressForm
      frm.ProgressIndicator.Minimum = 0
      frm.ProgressIndicator.Maximum = oLaborerList.Count
      frm.Show()
      frm.ShowStatus("Initializing Worksheet(s)...", False)
      frm.TopLevel = True


      '-------------------------------------------------------
      ' Loop thru the List and construct a Row for each item
      '-------------------------------------------------------
      r = Nothing
      i = 1
      For i = 0 To oLaborerList.Count - 1

        ' Leaving here still runs Finally, which closes the progress form; rows already added stay
        ' in the table.
        If frm.IsCancelRequested() Then
          Exit Sub
        End If

        'Instantiate a new row object
        r = New Row(i)

        ' Because the handler rethrows, a failed row is never added, and the loop stops after the
        ' outer error dialog.
        Try
          'Retrieve a Business Object from the List
          oLaborer = oLaborerList(i)

          'Instantiate Cell objects and add them to the row object
          cName = New Cell
          cName.Value = oLaborer.Name.ToString
          cName.CellType = CellTypeEnum.String
          r.Cells.Add(cName)

          cLaborerID = New Cell
          cLaborerID.Value = oLaborer.LaborerID.ToString
          cLaborerID.CellType = CellTypeEnum.String
          r.Cells.Add(cLaborerID)

        Catch ex
          ' Pass the error on to be reported
          Throw
        End Try

        'Add the row to the table
        Me.m_Table.Rows.Add(r)
        frm.ShowStatus("Adding rows... (" & i.ToString & ") Row(s) added", False)
        ' The value is the zero-based index, one behind the number of rows added; Finally snaps it
        ' to Maximum.
        frm.ProgressIndicator.Value = i
        frm.Refresh()
        ' Pumps pending messages so the form repaints and can register a cancel.
        System.Windows.Forms.Application.DoEvents()
      Next


    Catch ex
      ' Shows the message of any query or row error. Return still runs Finally.
      Dim msg As New ErrorDialog(ex.Message)
      msg.ShowDialog()
      Return
    Finally
      frm.ShowStatus("Done", False)
      frm.ProgressIndicator.Value = frm.ProgressIndicator.Maximum
      frm.Refresh()
      frm.Hide()
      frm.Close()
    End Try

  End Sub

End Class
