Imports Common.Reports

''' <summary>
''' Builds a "Status" worksheet with six columns: name, ID, the blue, green and red values, and the
''' status type name.
''' </summary>
Public Class StatusReport
    Inherits XLReport

#Region " Private Members "
    ''' <summary>
    ''' Assigned from the new sheet by InitializeColumns in both constructors; every row from
    ''' InitializeRows goes in here.
    ''' </summary>
    Private m_Table As Table
#End Region

#Region " Constructor(s) "
    Public Sub New()
        MyBase.New()
        Me.Name = "StatusReport"
        InitializeColumns()
    End Sub

    ''' <summary>
    ''' The given name replaces "StatusReport" as the report and progress title, while the sheet
    ''' stays "Status".
    ''' </summary>
    Public Sub New(ByVal Name As String)
        MyBase.New()
        Me.Name = Name
        InitializeColumns()
    End Sub
#End Region

#Region " Protected Methods "
    ''' <summary>
    ''' Queries statuses, then adds for each one six cells in the same order as the columns. Load
    ''' and loop errors go to an ErrorDialog, and the Finally block closes the form on every exit.
    ''' </summary>
    Protected Overrides Sub InitializeRows()
        Dim frm As New ProgressForm(Me.Name)
        Try
            Dim Facade As New Database.StatusFacade
            Dim list As List(Of Common.Business.Status)
            Dim strWhere As String
            ' The ID test keeps ID-0 statuses out and joins any FilterBy with AND. For example,
            ' FilterBy "[Red]>0" and OrderBy "ORDER BY [Name]" give "[StatusID]<>0  AND [Red]>0
            ' ORDER BY [Name]".
            strWhere = "[StatusID]<>0 "
            If Me.FilterBy.Length > 0 Then
                strWhere &= " AND " & Me.FilterBy
            End If
            strWhere &= " "
            If Me.OrderBy.Length > 0 Then
                strWhere &= Me.OrderBy
            End If
            Try
                list = Facade.GetStatusListWhere(strWhere)
                frm.ProgressIndicator.Minimum = 0
                frm.ProgressIndicator.Maximum = list.Count
                frm.Show()
                frm.ShowStatus("Initializing Worksheet(s)...", False)
                frm.TopLevel = True

                Dim row As Row = Nothing
                Dim x As Integer = 1
                For x = 0 To list.Count - 1
                    ' Cancelling keeps the rows already added; the cleanup in Finally still runs.
                    If frm.IsCancelRequested() Then
                        Exit Sub
                    End If
                    row = New Row(x)
                    Try
                        Dim obj As Common.Business.Status
                        obj = list.Item(x)
                        Dim cellname As New Cell
                        cellname.Value = obj.Name.ToString
                        cellname.CellType = CellTypeEnum.String
                        row.Cells.Add(cellname)

                        Dim cellstaus As New Cell
                        ' The ID falls under "Status" because it is the second cell; the order of
                        ' the Add calls is what pairs cells with headers.
                        cellstaus.Value = obj.StatusID.ToString
                        cellstaus.CellType = CellTypeEnum.String
                        row.Cells.Add(cellstaus)

                        Dim cellblue As New Cell
                        ' Blue, Green then Red must stay in this order to match columns 3, 4 and
                        ' 5.
                        cellblue.Value = obj.Blue.ToString
                        cellblue.CellType = CellTypeEnum.String
                        row.Cells.Add(cellblue)

                        Dim cellgreen As New Cell
                        cellgreen.Value = obj.Green.ToString
                        cellgreen.CellType = CellTypeEnum.String
                        row.Cells.Add(cellgreen)

                        Dim cellred As New Cell
                        cellred.Value = obj.Red.ToString
                        cellred.CellType = CellTypeEnum.String
                        row.Cells.Add(cellred)

                        Dim cellstatustype As New Cell
                        ' When StatusType is Nothing the ?. chain gives Nothing and the cell is
                        ' left without a value; an exception here would instead be swallowed
                        ' below.
                        cellstatustype.Value = obj.StatusType?.Name.ToString
                        cellstatustype.CellType = CellTypeEnum.String
                        row.Cells.Add(cellstatustype)

                    Catch ex As Exception

                    End Try

                    ' Because cell errors are swallowed, a status that fails partway still adds a
                    ' row holding only the cells built before the failure.
                    m_Table.Rows.Add(row)
                    frm.ShowStatus("Adding rows... (" & x.ToString & ") Row(s) added", False)
                    ' The bar follows the zero-based index, then jumps to its maximum in Finally.
                    frm.ProgressIndicator.Value = x
                    frm.Refresh()
                    Application.DoEvents()
                Next
            Catch ex As Exception
                ' Shows the message without rethrowing, so InitializeRows returns normally.
                Dim msg As New ErrorDialog(ex.Message)
                msg.ShowDialog()
            End Try
        Finally
            frm.ShowStatus("Done", False)
            frm.ProgressIndicator.Value = frm.ProgressIndicator.Maximum
            frm.Refresh()
            frm.Hide()
            frm.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Creates the "Status" sheet with six columns, indexed 1 to 6 at width 125, in the same order
    ''' InitializeRows adds cells. The sheet is registered with Workbook last.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeColumns()
        Dim sheet As New Sheet
        sheet.Name = "Status"
        sheet.Table.Name = "Status"
        m_Table = sheet.Table

        Dim cName As New Column
        cName.Name = "Name"
        cName.Index = 1
        cName.Width = 125
        m_Table.Columns.Add(cName)

        Dim cStatus As New Column
        cStatus.Name = "Status"
        cStatus.Index = 2
        cStatus.Width = 125
        m_Table.Columns.Add(cStatus)

        Dim cBlue As New Column
        cBlue.Name = "Blue"
        cBlue.Index = 3
        cBlue.Width = 125
        m_Table.Columns.Add(cBlue)

        Dim cGreen As New Column
        cGreen.Name = "Green"
        cGreen.Index = 4
        cGreen.Width = 125
        m_Table.Columns.Add(cGreen)

        Dim cRed As New Column
        cRed.Name = "Red"
        cRed.Index = 5
        cRed.Width = 125
        m_Table.Columns.Add(cRed)

        Dim Status As New Column
        Status.Name = "Status Type"
        Status.Index = 6
        Status.Width = 125
        m_Table.Columns.Add(Status)

        Workbook.Worksheets.Add(sheet)
    End Sub

#End Region
End Class
