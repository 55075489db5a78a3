Imports Common.Business
Imports Common.Reports
Imports Database


''' <summary>
''' Turns log records from LogFacade into a one-sheet "Log" report with six columns: name, ID,
''' description and the names of the related document, log type and user. The constructors build the
''' column layout and store the table in m_Table. InitializeRows queries with a clause built from
''' FilterBy and OrderBy, adds one row per record, and drives a ProgressForm that can cancel the
''' load. A failure within a row is swallowed, while a failure of the query or loop is reported in a
''' dialog.
''' </summary>
Public Class LogReport
  Inherits XLReport

  ''' <summary>
  ''' Holds the table that InitializeColumns lays out and InitializeRows fills.
  ''' </summary>
  Private m_Table As Common.Reports.Table

  Sub New()
    MyBase.New()
    Me.Name = "LogReport"
    InitializeColumns()
  End Sub

  Sub New(ByVal Name As String)
    MyBase.New()
    Me.Name = Name
    InitializeColumns()
  End Sub


''' <summary>
''' Columns get indexes 1 to 6 in the same order that InitializeRows adds the cells, each 125 wide.
''' </summary>
<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeColumns()

    Dim cName As Column
    Dim cLog As Column
    Dim cDescription As Column
    Dim cDocument As Column
    Dim cLogType As Column
    Dim cUser As Column

    Dim ws As New Sheet
    ws.Name = "Log"
    ws.Table.Name = "Log"

    m_Table = ws.Table

    cName = New Column
    cName.Name = "Name"
    cName.Index = 1
    cName.Width = 125
    m_Table.Columns.Add(cName)

    cLog = New Column
    cLog.Name = "Log"
    cLog.Index = 2
    cLog.Width = 125
    m_Table.Columns.Add(cLog)

    cDescription = New Column
    cDescription.Name = "Description"
    cDescription.Index = 3
    cDescription.Width = 125
    m_Table.Columns.Add(cDescription)

    cDocument = New Column
    cDocument.Name = "Document"
    cDocument.Index = 4
    cDocument.Width = 125
    m_Table.Columns.Add(cDocument)

    cLogType = New Column
    cLogType.Name = "Log Type"
    cLogType.Index = 5
    cLogType.Width = 125
    m_Table.Columns.Add(cLogType)

    cUser = New Column
    cUser.Name = "User"
    cUser.Index = 6
    cUser.Width = 125
    m_Table.Columns.Add(cUser)

    Me.Workbook.Worksheets.Add(ws)

  End Sub

  '----------------------------------------------------------------------------
  ' InitializeRows()
  '----------------------------------------------------------------------------
  Protected Overrides Sub InitializeRows()

    Dim f As Database.LogFacade
    Dim i As Integer
    Dim oLogList As List(Of Log)
    Dim r As Row
    Dim Where As String
    Dim oLog As Log
    Dim cName As Cell
    Dim cLog As Cell
    Dim cDescription As Cell
    Dim cDocument As Cell
    Dim cLogType As Cell
    Dim cUser As Cell
    Dim ex As Exception
    Dim frm As New ProgressForm(Me.Name)

    Try

      'Instantiate Data Access Object
      f = New Database.LogFacade

      ' For example, FilterBy "[LogTypeID]=2" and OrderBy "ORDER BY [LogID]" give "[LogID]<>0  AND
      ' [LogTypeID]=2 ORDER BY [LogID]". Both strings must be non-Nothing.
      Where = "[LogID]<>0 "
      If Me.FilterBy.Length > 0 Then
        Where &= " AND " & Me.FilterBy
      End If
      Where &= " "
      If Me.OrderBy.Length > 0 Then
        Where &= Me.OrderBy
      End If

      'Retrieve List of Business objects 
      oLogList = f.GetLogListWhere(Where)

      'Configure ProgressForm
      frm.ProgressIndicator.Minimum = 0
      frm.ProgressIndicator.Maximum = oLogList.Count
      frm.Show()
      frm.ShowStatus("Initializing Worksheet(s)...", False)
      frm.TopLevel = True


      '-------------------------------------------------------
      ' Loop thru the List and construct a Row for each item
      '-------------------------------------------------------
      r = Nothing
      i = 1
      For i = 0 To oLogList.Count - 1

        ' Exit Sub runs Finally, closing the form; rows built before the cancel stay in the table.
        If frm.IsCancelRequested() Then
          Exit Sub
        End If

        'Instantiate a new row object
        r = New Row(i)

        ' Exceptions from a single record are swallowed, so the row is added with whatever cells
        ' were built before the failure.
        Try
          'Retrieve a Business Object from the List
          oLog = oLogList(i)

          'Instantiate Cell objects and add them to the row object
          cName = New Cell
          cName.Value = oLog.Name.ToString
          cName.CellType = CellTypeEnum.String
          r.Cells.Add(cName)

          cLog = New Cell
          ' The "Log" column shows the record's ID.
          cLog.Value = oLog.LogID.ToString
          cLog.CellType = CellTypeEnum.String
          r.Cells.Add(cLog)

          cDescription = New Cell
          cDescription.Value = oLog.Description.ToString
          cDescription.CellType = CellTypeEnum.String
          r.Cells.Add(cDescription)

          cDocument = New Cell
          ' Document, LogType and User may be Nothing; ?. then leaves the cell value Nothing
          ' instead of aborting the row.
          cDocument.Value = oLog.Document?.Name.ToString
          cDocument.CellType = CellTypeEnum.String
          r.Cells.Add(cDocument)

          cLogType = New Cell
          cLogType.Value = oLog.LogType?.Name.ToString
          cLogType.CellType = CellTypeEnum.String
          r.Cells.Add(cLogType)

          cUser = New Cell
          cUser.Value = oLog.User?.Name.ToString
          cUser.CellType = CellTypeEnum.String
          r.Cells.Add(cUser)

        Catch ex
          ' Do nothing
        End Try

        'Add the row to the table
        Me.m_Table.Rows.Add(r)
        frm.ShowStatus("Adding rows... (" & i.ToString & ") Row(s) added", False)
        ' Tracks the zero-based index; Finally moves the bar to Maximum when the loop ends or is
        ' cancelled.
        frm.ProgressIndicator.Value = i
        frm.Refresh()
        ' Keeps the form responsive so a cancel can be seen before the next row.
        System.Windows.Forms.Application.DoEvents()
      Next


    Catch ex
      ' Shows the message of a failed query or loop. Return still runs Finally.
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
