Imports Common.Business
Imports Common.Reports
Imports Database


''' <summary>
''' Produces a "Location" worksheet with fourteen columns of names, addresses, phone numbers and
''' related company and country data, filled from LocationFacade. Construction lays out the sheet
''' and stores its table in m_Table. InitializeRows later runs a filtered, ordered query and turns
''' each location into a row of string cells, in the same order as the columns. A ProgressForm
''' reports progress and can cancel the load. Errors inside a single row are swallowed, while errors
''' in the query or loop are shown in an ErrorDialog.
''' </summary>
Public Class LocationReport
  Inherits XLReport

  ''' <summary>
  ''' Links the column layout from InitializeColumns to the rows that InitializeRows appends.
  ''' </summary>
  Private m_Table As Common.Reports.Table

  ''' <summary>
  ''' Each constructor builds the full column layout before anything else can use the report.
  ''' </summary>
  Sub New()
    MyBase.New()
    Me.Name = "LocationReport"
    InitializeColumns()
  End Sub

  Sub New(ByVal Name As String)
    MyBase.New()
    Me.Name = Name
    InitializeColumns()
  End Sub


''' <summary>
''' Indexes run from 1 to 14 in add order, each column 125 wide. The cells built in InitializeRows
''' follow this exact order, so a new column needs its cell inserted at the same position there.
''' </summary>
<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeColumns()

    Dim cName As Column
    Dim cAddress1 As Column
    Dim cAddress2 As Column
    Dim cAddress3 As Column
    Dim cTerritory As Column
    Dim cPostalCode As Column
    Dim cPhone1 As Column
    Dim cPhone2 As Column
    Dim cFaxNumber As Column
    Dim cShortName As Column
    Dim cLocation As Column
    Dim cCompany As Column
    Dim cCountry As Column
    Dim cLocality As Column

    Dim ws As New Sheet
    ws.Name = "Location"
    ws.Table.Name = "Location"

    m_Table = ws.Table

    cName = New Column
    cName.Name = "Name"
    cName.Index = 1
    cName.Width = 125
    m_Table.Columns.Add(cName)

    cAddress1 = New Column
    cAddress1.Name = "Address1"
    cAddress1.Index = 2
    cAddress1.Width = 125
    m_Table.Columns.Add(cAddress1)

    cAddress2 = New Column
    cAddress2.Name = "Address2"
    cAddress2.Index = 3
    cAddress2.Width = 125
    m_Table.Columns.Add(cAddress2)

    cAddress3 = New Column
    cAddress3.Name = "Address3"
    cAddress3.Index = 4
    cAddress3.Width = 125
    m_Table.Columns.Add(cAddress3)

    cTerritory = New Column
    cTerritory.Name = "Territory"
    cTerritory.Index = 5
    cTerritory.Width = 125
    m_Table.Columns.Add(cTerritory)

    cPostalCode = New Column
    cPostalCode.Name = "Postal Code"
    cPostalCode.Index = 6
    cPostalCode.Width = 125
    m_Table.Columns.Add(cPostalCode)

    cPhone1 = New Column
    cPhone1.Name = "Phone1"
    cPhone1.Index = 7
    cPhone1.Width = 125
    m_Table.Columns.Add(cPhone1)

    cPhone2 = New Column
    cPhone2.Name = "Phone2"
    cPhone2.Index = 8
    cPhone2.Width = 125
    m_Table.Columns.Add(cPhone2)

    cFaxNumber = New Column
    cFaxNumber.Name = "Fax Number"
    cFaxNumber.Index = 9
    cFaxNumber.Width = 125
    m_Table.Columns.Add(cFaxNumber)

    cShortName = New Column
    cShortName.Name = "Short Name"
    cShortName.Index = 10
    cShortName.Width = 125
    m_Table.Columns.Add(cShortName)

    cLocation = New Column
    cLocation.Name = "Location"
    cLocation.Index = 11
    cLocation.Width = 125
    m_Table.Columns.Add(cLocation)

    cCompany = New Column
    cCompany.Name = "Company"
    cCompany.Index = 12
    cCompany.Width = 125
    m_Table.Columns.Add(cCompany)

    cCountry = New Column
    cCountry.Name = "Country"
    cCountry.Index = 13
    cCountry.Width = 125
    m_Table.Columns.Add(cCountry)

    cLocality = New Column
    cLocality.Name = "Locality"
    cLocality.Index = 14
    cLocality.Width = 125
    m_Table.Columns.Add(cLocality)

    ' The sheet joins the workbook only after all fourteen columns exist.
    Me.Workbook.Worksheets.Add(ws)

  End Sub

  '----------------------------------------------------------------------------
  ' InitializeRows()
  '----------------------------------------------------------------------------
  Protected Overrides Sub InitializeRows()

    Dim f As Database.LocationFacade
    Dim i As Integer
    Dim oLocationList As List(Of Location)
    Dim r As Row
    Dim Where As String
    Dim oLocation As Location
    Dim cName As Cell
    Dim cAddress1 As Cell
    Dim cAddress2 As Cell
    Dim cAddress3 As Cell
    Dim cTerritory As Cell
    Dim cPostalCode As Cell
    Dim cPhone1 As Cell
    Dim cPhone2 As Cell
    Dim cFaxNumber As Cell
    Dim cShortName As Cell
    Dim cLocation As Cell
    Dim cCompany As Cell
    Dim cCountry As Cell
    Dim cLocality As Cell
    Dim ex As Exception
    Dim frm As New ProgressForm(Me.Name)

    Try

      'Instantiate Data Access Object
      f = New Database.LocationFacade

      ' The ID test is always present; FilterBy is joined with AND, and OrderBy follows after a
      ' space. For example, FilterBy "[Territory]='North'" with an empty OrderBy gives
      ' "[LocationID]<>0  AND [Territory]='North' ". Neither value may be Nothing.
      Where = "[LocationID]<>0 "
      If Me.FilterBy.Length > 0 Then
        Where &= " AND " & Me.FilterBy
      End If
      Where &= " "
      If Me.OrderBy.Length > 0 Then
        Where &= Me.OrderBy
      End If

      'Retrieve List of Business objects 
      oLocationList = f.GetLocationListWhere(Where)

      'Configure ProgressForm
      frm.ProgressIndicator.Minimum = 0
      ' An empty result leaves Maximum at 0, and no rows are added.
      frm.ProgressIndicator.Maximum = oLocationList.Count
      frm.Show()
      frm.ShowStatus("Initializing Worksheet(s)...", False)
      frm.TopLevel = True


      '-------------------------------------------------------
      ' Loop thru the List and construct a Row for each item
      '-------------------------------------------------------
      r = Nothing
      i = 1
      For i = 0 To oLocationList.Count - 1

        ' Exiting here still runs Finally, so the form closes and any rows added so far remain.
        If frm.IsCancelRequested() Then
          Exit Sub
        End If

        'Instantiate a new row object
        r = New Row(i)

        ' If any property read throws, for example ToString on a Nothing value, the remaining
        ' cells are skipped and a shorter row is still added.
        Try
          'Retrieve a Business Object from the List
          oLocation = oLocationList(i)

          'Instantiate Cell objects and add them to the row object
          cName = New Cell
          cName.Value = oLocation.Name.ToString
          cName.CellType = CellTypeEnum.String
          r.Cells.Add(cName)

          cAddress1 = New Cell
          cAddress1.Value = oLocation.Address1.ToString
          cAddress1.CellType = CellTypeEnum.String
          r.Cells.Add(cAddress1)

          cAddress2 = New Cell
          cAddress2.Value = oLocation.Address2.ToString
          cAddress2.CellType = CellTypeEnum.String
          r.Cells.Add(cAddress2)

          cAddress3 = New Cell
          cAddress3.Value = oLocation.Address3.ToString
          cAddress3.CellType = CellTypeEnum.String
          r.Cells.Add(cAddress3)

          cTerritory = New Cell
          cTerritory.Value = oLocation.Territory.ToString
          cTerritory.CellType = CellTypeEnum.String
          r.Cells.Add(cTerritory)

          cPostalCode = New Cell
          cPostalCode.Value = oLocation.PostalCode.ToString
          cPostalCode.CellType = CellTypeEnum.String
          r.Cells.Add(cPostalCode)

          cPhone1 = New Cell
          cPhone1.Value = oLocation.Phone1.ToString
          cPhone1.CellType = CellTypeEnum.String
          r.Cells.Add(cPhone1)

          cPhone2 = New Cell
          cPhone2.Value = oLocation.Phone2.ToString
          cPhone2.CellType = CellTypeEnum.String
          r.Cells.Add(cPhone2)

          cFaxNumber = New Cell
          cFaxNumber.Value = oLocation.FaxNumber.ToString
          cFaxNumber.CellType = CellTypeEnum.String
          r.Cells.Add(cFaxNumber)

          cShortName = New Cell
          cShortName.Value = oLocation.ShortName.ToString
          cShortName.CellType = CellTypeEnum.String
          r.Cells.Add(cShortName)

          cLocation = New Cell
          ' The "Location" column shows the location's ID.
          cLocation.Value = oLocation.LocationID.ToString
          cLocation.CellType = CellTypeEnum.String
          r.Cells.Add(cLocation)

          cCompany = New Cell
          ' Company and Country are read through ?., so a missing related object gives a Nothing
          ' cell value instead of an exception.
          cCompany.Value = oLocation.Company?.Name.ToString
          cCompany.CellType = CellTypeEnum.String
          r.Cells.Add(cCompany)

          cCountry = New Cell
          cCountry.Value = oLocation.Country?.Name.ToString
          cCountry.CellType = CellTypeEnum.String
          r.Cells.Add(cCountry)

          cLocality = New Cell
          cLocality.Value = oLocation.Locality.ToString
          cLocality.CellType = CellTypeEnum.String
          r.Cells.Add(cLocality)

        Catch ex
          ' Do nothing
        End Try

        'Add the row to the table
        Me.m_Table.Rows.Add(r)
        frm.ShowStatus("Adding rows... (" & i.ToString & ") Row(s) added", False)
        ' Zero-based, so after the last of five rows the bar reads 4; Finally then sets it to 5.
        frm.ProgressIndicator.Value = i
        frm.Refresh()
        ' Lets the form redraw and take a cancel click between rows.
        System.Windows.Forms.Application.DoEvents()
      Next


    Catch ex
      ' Query or loop failures are shown here, and Return still goes through Finally.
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
