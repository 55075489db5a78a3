Option Strict On
Option Explicit On 


Imports DratetixEBC.Common.Reports

''' <summary>
''' Worksheet report with one row per user record whose UserID is not zero.
''' </summary>
Public Class UserReport
    Inherits XLReport

    ''' <summary>
    ''' This is the table of the "User" sheet, filled by InitializeRows.
    ''' </summary>
    Private m_Table As DratetixEBC.Common.Reports.Table

    Public Sub New()
        MyBase.Name = "UserReport"
        InitializeColumns()
    End Sub

    Public Sub New(ByVal Name As String)
        MyBase.Name = Name
        InitializeColumns()
    End Sub

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeColumns()
        Dim wSheet As DratetixEBC.Common.Reports.Sheet
        Dim wColumn As DratetixEBC.Common.Reports.Column

        wSheet = New DratetixEBC.Common.Reports.Sheet
        wSheet.Name = "User"
        wSheet.Table.Name = "User"
        m_Table = wSheet.Table

        wColumn = New DratetixEBC.Common.Reports.Column
        wColumn.Name = "Name"
        wColumn.Index = 1
        wColumn.Width = 125
        m_Table.Columns.Add(wColumn)

        wColumn = New DratetixEBC.Common.Reports.Column
        ' This column holds UserID.
        wColumn.Name = "User"
        wColumn.Index = 2
        wColumn.Width = 125
        m_Table.Columns.Add(wColumn)

        wColumn = New DratetixEBC.Common.Reports.Column
        wColumn.Name = "Is Disabled"
        wColumn.Index = 3
        wColumn.Width = 125
        m_Table.Columns.Add(wColumn)

        wColumn = New DratetixEBC.Common.Reports.Column
        wColumn.Name = "Permission"
        wColumn.Index = 4
        wColumn.Width = 125
        m_Table.Columns.Add(wColumn)

        wColumn = New DratetixEBC.Common.Reports.Column
        wColumn.Name = "Role"
        wColumn.Index = 5
        wColumn.Width = 125
        m_Table.Columns.Add(wColumn)

        Workbook.Worksheets.Add(wSheet)
    End Sub

    Protected Overrides Sub InitializeRows()
        Dim wProgress As FrmProgress = New FrmProgress(MyBase.Name)
        Try
            Dim mFacade As Database.UserFacade
            Dim wCount As Integer
            Dim wBusinessObjects As List(Of Common.Business.User)
            Dim wRow As DratetixEBC.Common.Reports.Row
            Dim wWhere As String
            Dim wBusinessObject As Common.Business.User
            Dim wCell, wUserCell, wIsDisabledCell, wPermissionCell, wRoleCell As DratetixEBC.Common.Reports.Cell

            Try
                mFacade = New Database.UserFacade
                ' UserID 0 is always excluded, and FilterBy is joined after it with AND.
                wWhere = "[UserID]<>0 "
                ' FilterBy and OrderBy must not be Nothing. An empty string means no filter or
                ' sort.
                If FilterBy.Length > 0 Then
                    wWhere += " AND " & FilterBy
                End If
                wWhere += " "
                If OrderBy.Length > 0 Then
                    ' OrderBy is appended verbatim after the condition.
                    wWhere += OrderBy
                End If
                wBusinessObjects = mFacade.GetUserListWhere(wWhere)

                wProgress.Progress.Minimum = 0
                ' Maximum equals the record count. The loop sets at most Count - 1, and the
                ' Finally sets Maximum.
                wProgress.Progress.Maximum = wBusinessObjects.Count
                wProgress.Show()

                wProgress.ShowMessage("Initializing Worksheet(s)...", False)

                wProgress.TopLevel = True

                wRow = Nothing

                wCount = 1
                For wCount = 0 To wBusinessObjects.Count - 1
                    ' The Finally still runs on cancel. Rows added so far remain.
                    If wProgress.Escape Then Exit Sub

                    wRow = New DratetixEBC.Common.Reports.Row(wCount)

                    ' If Permission or Role fails to read, the later cells are skipped, but the
                    ' row is still added.
                    Try
                        wBusinessObject = wBusinessObjects.Item(wCount)

                        ' Cells are added in column Index order.
                        wCell = New DratetixEBC.Common.Reports.Cell
                        wCell.Value = wBusinessObject.Name.ToString
                        wCell.CellType = DratetixEBC.Common.Reports.CellTypeEnum.String
                        wRow.Cells.Add(wCell)

                        wUserCell = New DratetixEBC.Common.Reports.Cell
                        wUserCell.Value = wBusinessObject.UserID.ToString
                        wUserCell.CellType = DratetixEBC.Common.Reports.CellTypeEnum.String
                        wRow.Cells.Add(wUserCell)

                        wIsDisabledCell = New DratetixEBC.Common.Reports.Cell
                        wIsDisabledCell.Value = wBusinessObject.IsDisabled.ToString
                        wIsDisabledCell.CellType = DratetixEBC.Common.Reports.CellTypeEnum.String
                        wRow.Cells.Add(wIsDisabledCell)

                        wPermissionCell = New DratetixEBC.Common.Reports.Cell
                        wPermissionCell.Value = wBusinessObject.Permission.Name.ToString
                        wPermissionCell.CellType = DratetixEBC.Common.Reports.CellTypeEnum.String
                        wRow.Cells.Add(wPermissionCell)

                        wRoleCell = New DratetixEBC.Common.Reports.Cell
                        wRoleCell.Value = wBusinessObject.Role.Name.ToString
                        wRoleCell.CellType = DratetixEBC.Common.Reports.CellTypeEnum.String
                        wRow.Cells.Add(wRoleCell)
                    Catch ex As Exception

                    End Try

                    m_Table.Rows.Add(wRow)

                    ' For 2 users the messages show 0 and then 1.
                    wProgress.ShowMessage("Adding rows... (" & wCount.ToString & ") Row(s) added", False)
                    wProgress.Progress.Value = wCount
                    wProgress.Refresh()
                    ' This lets the progress window process input so Escape can change.
                    Application.DoEvents()

                Next
            Catch ex As Exception
                ' Errors are shown, not rethrown.
                Dim wMessage As FrmMessage = New FrmMessage(ex.Message)
                wMessage.ShowDialog()
            End Try
        Finally
            wProgress.ShowMessage("Done", False)
            wProgress.Progress.Value = wProgress.Progress.Maximum
            wProgress.Refresh()

            wProgress.Hide()
            wProgress.Close()
        End Try
    End Sub
End Class
