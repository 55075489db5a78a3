Imports Common.Business
Imports Common.Reports
Imports Database


''' <summary>
''' Builds a one-sheet grant report. The constructors lay out a "Grant" worksheet with seven fixed
''' columns and keep its table in m_Table. InitializeRows later fills that same table with one row
''' per grant from GrantFacade, using a where clause built from FilterBy and OrderBy. A ProgressForm
''' shows progress and can cancel the load. Cells carry no column reference, so the order in which
''' they are added to a row is what lines them up with the columns defined here.
''' </summary>
Public Class GrantReport
  Inherits XLReport

  ''' <summary>
  ''' Set once in InitializeColumns and appended to by InitializeRows, so rows land in the sheet
  ''' that was already added to the workbook.
  ''' </summary>
  Private m_Table As Common.Reports.Table

  ''' <summary>
  ''' InitializeColumns runs after the base constructor because it adds the new sheet to the
  ''' inherited Workbook.
  ''' </summary>
  Sub New()
    MyBase.New()
    Me.Name = "GrantReport"
    InitializeColumns()
  End Sub

  Sub New(ByVal Name As String)
    MyBase.New()
    Me.Name = Name
    InitializeColumns()
  End Sub


''' <summary>
''' Creates the sheet and captures its table before defining the columns. Columns get 1-based
''' indexes 1 to 7 and a width of 125 each. The sheet is added to the workbook only once every
''' column is in place. The attribute makes the debugger step over this method.
''' </summary>
<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeColumns()

    Dim cEligibilityDate As Column
    Dim cNumber As Column
    Dim cGrant As Column
    Dim cEmployee As Column
    Dim cIsEnrolled As Column
    Dim cNotes As Column
    Dim cValue As Column

    Dim ws As New Sheet
    ws.Name = "Grant"
    ws.Table.Name = "Grant"

    m_Table = ws.Table

    cEligibilityDate = New Column
    cEligibilityDate.Name = "Eligibility Date"
    cEligibilityDate.Index = 1
    cEligibilityDate.Width = 125
    m_Table.Columns.Add(cEligibilityDate)

    cNumber = New Column
    cNumber.Name = "Number"
    cNumber.Index = 2
    cNumber.Width = 125
    m_Table.Columns.Add(cNumber)

    cGrant = New Column
    cGrant.Name = "Grant"
    cGrant.Index = 3
    cGrant.Width = 125
    m_Table.Columns.Add(cGrant)

    cEmployee = New Column
    cEmployee.Name = "Employee"
    cEmployee.Index = 4
    cEmployee.Width = 125
    m_Table.Columns.Add(cEmployee)

    cIsEnrolled = New Column
    cIsEnrolled.Name = "Is Enrolled"
    cIsEnrolled.Index = 5
    cIsEnrolled.Width = 125
    m_Table.Columns.Add(cIsEnrolled)

    cNotes = New Column
    cNotes.Name = "Notes"
    cNotes.Index = 6
    cNotes.Width = 125
    m_Table.Columns.Add(cNotes)

    cValue = New Column
    cValue.Name = "Value"
    cValue.Index = 7
    cValue.Width = 125
    m_Table.Columns.Add(cValue)

    Me.Workbook.Worksheets.Add(ws)

  End Sub

  '----------------------------------------------------------------------------
  ' InitializeRows()
  '----------------------------------------------------------------------------
  Protected Overrides Sub InitializeRows()

    Dim f As Database.GrantFacade
    Dim i As Integer
    Dim oGrantList As List(Of Grant)
    Dim r As Row
    Dim Where As String
    Dim oGrant As Grant
    Dim cEligibilityDate As Cell
    Dim cNumber As Cell
    Dim cGrantID As Cell
    Dim cEmployeeName As Cell
    Dim cIsEnrolled As Cell
    Dim cNotes As Cell
    Dim cValue As Cell
    Dim ex As Exception
    Dim frm As New ProgressForm(Me.Name)

    Try

      'Instantiate Data Access Object
      f = New Database.GrantFacade

      ' The clause always starts with the non-zero ID test, then appends FilterBy after AND and
      ' OrderBy after a space. For example, FilterBy "IsEnrolled=1" and OrderBy "ORDER BY Number"
      ' give "[GrantID]<>0  AND IsEnrolled=1 ORDER BY Number". Both must be non-Nothing strings,
      ' because reading Length on Nothing throws into the outer handler.
      Where = "[GrantID]<>0 "
      If Me.FilterBy.Length > 0 Then
        Where &= " AND " & Me.FilterBy
      End If
      Where &= " "
      If Me.OrderBy.Length > 0 Then
        Where &= Me.OrderBy
      End If

      'Retrieve List of Business objects 
      oGrantList = f.GetGrantListWhere(Where)

      'Configure ProgressForm
      frm.ProgressIndicator.Minimum = 0
      ' With an empty list, Maximum is 0 and the loop body never runs.
      frm.ProgressIndicator.Maximum = oGrantList.Count
      frm.Show()
      frm.ShowStatus("Initializing Worksheet(s)...", False)
      frm.TopLevel = True


      '-------------------------------------------------------
      ' Loop thru the List and construct a Row for each item
      '-------------------------------------------------------
      r = Nothing
      i = 1
      For i = 0 To oGrantList.Count - 1

        ' Exit Sub still runs Finally, so cancelling closes the form and keeps the rows already
        ' added.
        If frm.IsCancelRequested() Then
          Exit Sub
        End If

        'Instantiate a new row object
        r = New Row(i)

        ' An exception while building cells is swallowed, so the row is still added holding only
        ' the cells made before the failing property.
        Try
          'Retrieve a Business Object from the List
          oGrant = oGrantList(i)

          'Instantiate Cell objects and add them to the row object
          cEligibilityDate = New Cell
          cEligibilityDate.Value = oGrant.EligibilityDate.ToString
          cEligibilityDate.CellType = CellTypeEnum.String
          r.Cells.Add(cEligibilityDate)

          cNumber = New Cell
          cNumber.Value = oGrant.Number.ToString
          cNumber.CellType = CellTypeEnum.String
          r.Cells.Add(cNumber)

          cGrantID = New Cell
          ' The column headed "Grant" shows the grant's ID.
          cGrantID.Value = oGrant.GrantID.ToString
          cGrantID.CellType = CellTypeEnum.String
          r.Cells.Add(cGrantID)

          cEmployeeName = New Cell
          ' When Employee is Nothing, ?. makes the whole expression Nothing instead of throwing.
          cEmployeeName.Value = oGrant.Employee?.Name.ToString
          cEmployeeName.CellType = CellTypeEnum.String
          r.Cells.Add(cEmployeeName)

          cIsEnrolled = New Cell
          cIsEnrolled.Value = oGrant.IsEnrolled.ToString
          cIsEnrolled.CellType = CellTypeEnum.String
          r.Cells.Add(cIsEnrolled)

          cNotes = New Cell
          cNotes.Value = oGrant.Notes.ToString
          cNotes.CellType = CellTypeEnum.String
          r.Cells.Add(cNotes)

          cValue = New Cell
          cValue.Value = oGrant.Value.ToString
          cValue.CellType = CellTypeEnum.String
          r.Cells.Add(cValue)

        Catch ex
          ' Do nothing
        End Try

        'Add the row to the table
        Me.m_Table.Rows.Add(r)
        frm.ShowStatus("Adding rows... (" & i.ToString & ") Row(s) added", False)
        ' The bar tracks the zero-based index, so three grants show 0, 1 and 2; Finally then sets
        ' it to Maximum.
        frm.ProgressIndicator.Value = i
        frm.Refresh()
        ' Lets the form repaint and handle input, such as a cancel, between rows.
        System.Windows.Forms.Application.DoEvents()
      Next


    Catch ex
      ' Errors from the query or the loop end up here. Return still passes through Finally, which
      ' closes the form.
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
