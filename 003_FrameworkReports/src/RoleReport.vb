Imports Common.Reports

''' <summary>
''' Builds a "Role" worksheet with one row per role, holding the role name and its ID.
''' </summary>
Public Class RoleReport
    Inherits XLReport

#Region " Private Members "
    ''' <summary>
    ''' The rows in InitializeRows go into this table, which InitializeColumns takes from the new
    ''' sheet during construction.
    ''' </summary>
    Private m_Table As Table
#End Region

#Region " Constructor(s) "
    Public Sub New()
        MyBase.New()
        Me.Name = "RoleReport"
        InitializeColumns()
    End Sub

    ''' <summary>
    ''' The name given here titles the report and the progress form; the sheet stays "Role".
    ''' </summary>
    Public Sub New(ByVal Name As String)
        MyBase.New()
        Me.Name = Name
        InitializeColumns()
    End Sub
#End Region

#Region " Protected Methods "
    ''' <summary>
    ''' Fetches roles through the facade and writes each one as a name cell then an ID cell,
    ''' matching the two columns. The ErrorDialog reports failures without rethrowing, and the
    ''' progress form is always closed.
    ''' </summary>
    Protected Overrides Sub InitializeRows()
        Dim frm As New ProgressForm(Me.Name)
        Try
            Dim Facade As New Database.RoleFacade
            Dim list As List(Of Common.Business.Role)
            Dim strWhere As String
            ' The ID condition lets FilterBy be appended with " AND " and removes roles with ID 0.
            ' OrderBy is appended after a single space, exactly as given.
            strWhere = "[RoleID]<>0 "
            If Me.FilterBy.Length > 0 Then
                strWhere &= " AND " & Me.FilterBy
            End If
            strWhere &= " "
            If Me.OrderBy.Length > 0 Then
                strWhere &= Me.OrderBy
            End If
            Try
                list = Facade.GetRoleListWhere(strWhere)
                frm.ProgressIndicator.Minimum = 0
                ' For zero roles the maximum is 0 and the loop body never runs, so the sheet keeps
                ' only its headers.
                frm.ProgressIndicator.Maximum = list.Count
                frm.Show()
                frm.ShowStatus("Initializing Worksheet(s)...", False)
                frm.TopLevel = True

                Dim row As Row = Nothing
                Dim x As Integer = 1
                For x = 0 To list.Count - 1
                    ' Cancel stops adding rows but keeps those already in the table.
                    If frm.IsCancelRequested() Then
                        Exit Sub
                    End If
                    row = New Row(x)
                    Try
                        Dim obj As Common.Business.Role
                        obj = list.Item(x)
                        Dim cellname As New Cell
                        cellname.Value = obj.Name.ToString
                        cellname.CellType = CellTypeEnum.String
                        row.Cells.Add(cellname)

                        Dim cellrole As New Cell
                        ' Position decides the column, so the ID appears under "Role".
                        cellrole.Value = obj.RoleID.ToString
                        cellrole.CellType = CellTypeEnum.String
                        row.Cells.Add(cellrole)

                    Catch ex As Exception
                        ' A failure in any role aborts the whole loop. That role's row is dropped,
                        ' and the outer catch shows the error.
                        Throw
                    End Try

                    m_Table.Rows.Add(row)
                    frm.ShowStatus("Adding rows... (" & x.ToString & ") Row(s) added", False)
                    frm.ProgressIndicator.Value = x
                    frm.Refresh()
                    ' Pumps pending window messages so the progress form stays responsive during
                    ' the loop.
                    Application.DoEvents()
                Next
            Catch ex As Exception
                Dim msg As New ErrorDialog(ex.Message)
                msg.ShowDialog()
            End Try
        Finally
            ' After a cancel or an error the bar is still filled and "Done" is shown.
            frm.ShowStatus("Done", False)
            frm.ProgressIndicator.Value = frm.ProgressIndicator.Maximum
            frm.Refresh()
            frm.Hide()
            frm.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Adds the "Role" sheet with the Name and Role columns, indexed 1 and 2, and registers it with
    ''' Workbook after the columns are set.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeColumns()
        Dim sheet As New Sheet
        sheet.Name = "Role"
        sheet.Table.Name = "Role"
        m_Table = sheet.Table

        Dim cName As New Column
        cName.Name = "Name"
        cName.Index = 1
        cName.Width = 125
        m_Table.Columns.Add(cName)

        Dim cRole As New Column
        cRole.Name = "Role"
        cRole.Index = 2
        cRole.Width = 125
        m_Table.Columns.Add(cRole)

        Workbook.Worksheets.Add(sheet)
    End Sub

#End Region
End Class
