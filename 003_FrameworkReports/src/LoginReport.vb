Imports Common.Business
Imports Common.Reports
Imports Database


''' <summary>
''' Builds a one-sheet "Login" report from LoginFacade, with columns for ID, answer, reset flag,
''' password, question and user. The constructors lay out the columns and keep the table in m_Table.
''' InitializeRows fills it with one row per login, drawn from a query built from FilterBy and
''' OrderBy, while a ProgressForm tracks progress and allows cancelling. The answer and password
''' cells are always filled with a fixed mask, so their stored values never reach the sheet.
''' </summary>
Public Class LoginReport
  Inherits XLReport

  ''' <summary>
  ''' Set by InitializeColumns; InitializeRows appends every login row to it.
  ''' </summary>
  Private m_Table As Common.Reports.Table

  Sub New()
    MyBase.New()
    Me.Name = "LoginReport"
    InitializeColumns()
  End Sub

  Sub New(ByVal Name As String)
    MyBase.New()
    Me.Name = Name
    InitializeColumns()
  End Sub


''' <summary>
''' Indexes 1 to 6 follow the order of the cells in InitializeRows, so the mask cells fall under the
''' "Answer" and "Password" headings.
''' </summary>
<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeColumns()

    Dim cLogin As Column
    Dim cAnswer As Column
    Dim cIsReset As Column
    Dim cPassword As Column
    Dim cQuestion As Column
    Dim cUser As Column

    Dim ws As New Sheet
    ws.Name = "Login"
    ws.Table.Name = "Login"

    m_Table = ws.Table

    cLogin = New Column
    cLogin.Name = "Login"
    cLogin.Index = 1
    cLogin.Width = 125
    m_Table.Columns.Add(cLogin)

    cAnswer = New Column
    cAnswer.Name = "Answer"
    cAnswer.Index = 2
    cAnswer.Width = 125
    m_Table.Columns.Add(cAnswer)

    cIsReset = New Column
    cIsReset.Name = "Is Reset"
    cIsReset.Index = 3
    cIsReset.Width = 125
    m_Table.Columns.Add(cIsReset)

    cPassword = New Column
    cPassword.Name = "Password"
    cPassword.Index = 4
    cPassword.Width = 125
    m_Table.Columns.Add(cPassword)

    cQuestion = New Column
    cQuestion.Name = "Question"
    cQuestion.Index = 5
    cQuestion.Width = 125
    m_Table.Columns.Add(cQuestion)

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

    Dim f As Database.LoginFacade
    Dim i As Integer
    Dim oLoginList As List(Of Login)
    Dim r As Row
    Dim Where As String
    Dim oLogin As Login
    Dim cLogin As Cell
    Dim cAnswer As Cell
    Dim cIsReset As Cell
    Dim cPassword As Cell
    Dim cQuestion As Cell
    Dim cUser As Cell
    Dim ex As Exception
    Dim frm As New ProgressForm(Me.Name)

    Try

      'Instantiate Data Access Object
      f = New Database.LoginFacade

      ' For example, an empty FilterBy with OrderBy "ORDER BY [LoginID]" gives "[LoginID]<>0
      ' ORDER BY [LoginID]". FilterBy and OrderBy must not be Nothing.
      Where = "[LoginID]<>0 "
      If Me.FilterBy.Length > 0 Then
        Where &= " AND " & Me.FilterBy
      End If
      Where &= " "
      If Me.OrderBy.Length > 0 Then
        Where &= Me.OrderBy
      End If

      'Retrieve List of Business objects 
      oLoginList = f.GetLoginListWhere(Where)

      'Configure ProgressForm
      frm.ProgressIndicator.Minimum = 0
      frm.ProgressIndicator.Maximum = oLoginList.Count
      frm.Show()
      frm.ShowStatus("Initializing Worksheet(s)...", False)
      frm.TopLevel = True


      '-------------------------------------------------------
      ' Loop thru the List and construct a Row for each item
      '-------------------------------------------------------
      r = Nothing
      i = 1
      For i = 0 To oLoginList.Count - 1

        ' Cancelling still runs Finally, so the form closes and the rows already added are kept.
        If frm.IsCancelRequested() Then
          Exit Sub
        End If

        'Instantiate a new row object
        r = New Row(i)

        ' An exception while reading a login is swallowed, and the row is still added with the
        ' cells built so far.
        Try
          'Retrieve a Business Object from the List
          oLogin = oLoginList(i)

          'Instantiate Cell objects and add them to the row object
          cLogin = New Cell
          ' The "Login" column shows the login's ID.
          cLogin.Value = oLogin.LoginID.ToString
          cLogin.CellType = CellTypeEnum.String
          r.Cells.Add(cLogin)

          cAnswer = New Cell
          ' A constant mask is written instead of reading the answer; the password cell below does
          ' the same.
          cAnswer.Value = "********"
          cAnswer.CellType = CellTypeEnum.String
          r.Cells.Add(cAnswer)

          cIsReset = New Cell
          cIsReset.Value = oLogin.IsReset.ToString
          cIsReset.CellType = CellTypeEnum.String
          r.Cells.Add(cIsReset)

          cPassword = New Cell
          cPassword.Value = "********"
          cPassword.CellType = CellTypeEnum.String
          r.Cells.Add(cPassword)

          cQuestion = New Cell
          ' A missing question becomes an empty string, whereas a missing User below leaves the
          ' value Nothing.
          cQuestion.Value = If(oLogin.Question Is Nothing, "", oLogin.Question.ToString)
          cQuestion.CellType = CellTypeEnum.String
          r.Cells.Add(cQuestion)

          cUser = New Cell
          ' ?. yields Nothing when no user is attached, instead of throwing.
          cUser.Value = oLogin.User?.Name.ToString
          cUser.CellType = CellTypeEnum.String
          r.Cells.Add(cUser)

        Catch ex
          ' Do nothing
        End Try

        'Add the row to the table
        Me.m_Table.Rows.Add(r)
        frm.ShowStatus("Adding rows... (" & i.ToString & ") Row(s) added", False)
        ' Zero-based: with four logins the bar shows 0 to 3 before Finally sets it to 4.
        frm.ProgressIndicator.Value = i
        frm.Refresh()
        ' Gives the form a chance to repaint and register a cancel.
        System.Windows.Forms.Application.DoEvents()
      Next


    Catch ex
      ' Reports query or loop failures; Return still passes through Finally, which hides and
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
