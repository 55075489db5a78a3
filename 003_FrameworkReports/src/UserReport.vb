' Builds a one-sheet spreadsheet report of user records with five columns: the name, the UserID,
' the disabled flag, and the names of the related Permission and Role. The constructors run
' InitializeColumns so the User sheet and its table exist first. InitializeRows then fetches
' records from UserFacade under the inherited FilterBy and OrderBy and adds one row per record to
' that table, reporting progress and honouring cancel.
Option Strict On
Option Explicit On 


Imports Common.Reports

Public Class UserReport
    Inherits XLReport

    ''' <summary>
    ''' Points at the User sheet's table. It is the only link between column setup and row loading.
    ''' </summary>
    Private m_Table As Common.Reports.Table

    Public Sub New()
        MyBase.Name = "UserReport"
        InitializeColumns()
    End Sub

    Public Sub New(ByVal Name As String)
        MyBase.Name = Name
        InitializeColumns()
    End Sub

    ''' <summary>
    ''' Column order here must match the order of the five cells built per record in InitializeRows.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeColumns()
        Dim wSheet As Common.Reports.Sheet
        Dim wColumn As Common.Reports.Column

        wSheet = New Common.Reports.Sheet
        wSheet.Name = "User"
        wSheet.Table.Name = "User"
        m_Table = wSheet.Table

        wColumn = New Common.Reports.Column
        wColumn.Name = "Name"
        wColumn.Index = 1
        wColumn.Width = 125
        m_Table.Columns.Add(wColumn)

        wColumn = New Common.Reports.Column
        wColumn.Name = "User"
        wColumn.Index = 2
        wColumn.Width = 125
        m_Table.Columns.Add(wColumn)

        wColumn = New Common.Reports.Column
        wColumn.Name = "Is Disabled"
        wColumn.Index = 3
        wColumn.Width = 125
        m_Table.Columns.Add(wColumn)

        wColumn = New Common.Reports.Column
        wColumn.Name = "Permission"
        wColumn.Index = 4
        wColumn.Width = 125
        m_Table.Columns.Add(wColumn)

        wColumn = New Common.Reports.Column
        wColumn.Name = "Role"
        wColumn.Index = 5
        wColumn.Width = 125
        m_Table.Columns.Add(wColumn)

        ' The sheet is registered with the workbook here, and each construction adds one such
        ' sheet.
        Workbook.Worksheets.Add(wSheet)
    End Sub

    Protected Overrides Sub InitializeRows()
        Dim wProgress As ProgressForm = New ProgressForm(MyBase.Name)
        Try
            Dim mFacade As Database.UserFacade
            Dim wCount As Integer
            Dim wBusinessObjects As List(Of Common.Business.User)
            Dim wRow As Common.Reports.Row
            Dim wWhere As String
            Dim wBusinessObject As Common.Business.User
            Dim wCell, wUserCell, wIsDisabledCell, wPermissionCell, wRoleCell As Common.Reports.Cell

            Try
                mFacade = New Database.UserFacade
                ' The fixed clause drops UserID 0 and forms a valid prefix for " AND " plus
                ' FilterBy. The OrderBy text is appended after a space exactly as given.
                wWhere = "[UserID]<>0 "
                If FilterBy.Length > 0 Then
                    wWhere += " AND " & FilterBy
                End If
                wWhere += " "
                If OrderBy.Length > 0 Then
                    wWhere += OrderBy
                End If
                wBusinessObjects = mFacade.GetUserListWhere(wWhere)

                wProgress.ProgressIndicator.Minimum = 0
                wProgress.ProgressIndicator.Maximum = wBusinessObjects.Count
                wProgress.Show()

                wProgress.ShowStatus("Initializing Worksheet(s)...", False)

                wProgress.TopLevel = True

                wRow = Nothing

                wCount = 1
                For wCount = 0 To wBusinessObjects.Count - 1
                    ' Exiting here skips the remaining records, but the rows already added stay in
                    ' m_Table and the Finally block closes the form.
                    If wProgress.IsCancelRequested() Then Exit Sub

                    wRow = New Common.Reports.Row(wCount)

                    ' If any property read throws, the cells after it are left out and the row is
                    ' added with fewer than five cells. The error is not reported.
                    Try
                        wBusinessObject = wBusinessObjects.Item(wCount)

                        wCell = New Common.Reports.Cell
                        wCell.Value = wBusinessObject.Name.ToString
                        wCell.CellType = Common.Reports.CellTypeEnum.String
                        wRow.Cells.Add(wCell)

                        wUserCell = New Common.Reports.Cell
                        wUserCell.Value = wBusinessObject.UserID.ToString
                        wUserCell.CellType = Common.Reports.CellTypeEnum.String
                        wRow.Cells.Add(wUserCell)

                        wIsDisabledCell = New Common.Reports.Cell
                        wIsDisabledCell.Value = wBusinessObject.IsDisabled.ToString
                        wIsDisabledCell.CellType = Common.Reports.CellTypeEnum.String
                        wRow.Cells.Add(wIsDisabledCell)

                        wPermissionCell = New Common.Reports.Cell
                        ' Permission and Role contribute their Name, or Nothing through ?. when
                        ' they are unset.
                        wPermissionCell.Value = wBusinessObject.Permission?.Name.ToString
                        wPermissionCell.CellType = Common.Reports.CellTypeEnum.String
                        wRow.Cells.Add(wPermissionCell)

                        wRoleCell = New Common.Reports.Cell
                        wRoleCell.Value = wBusinessObject.Role?.Name.ToString
                        wRoleCell.CellType = Common.Reports.CellTypeEnum.String
                        wRow.Cells.Add(wRoleCell)
                    Catch ex As Exception

                    End Try

                    m_Table.Rows.Add(wRow)

                    wProgress.ShowStatus("Adding rows... (" & wCount.ToString & ") Row(s) added", False)
                    ' Because wCount is zero-based, the bar shows one less than the rows added.
                    ' The Finally block fills it.
                    wProgress.ProgressIndicator.Value = wCount
                    wProgress.Refresh()
                    ' Handles pending window messages between rows so the form redraws and a
                    ' cancel can be registered.
                    Application.DoEvents()

                Next
            Catch ex As Exception
                ' Only errors outside the per-record block reach this dialog.
                Dim wMessage As ErrorDialog = New ErrorDialog(ex.Message)
                wMessage.ShowDialog()
            End Try
        Finally
            ' Runs after a cancel or an error as well, so the form is hidden and closed in those
            ' cases too.
            wProgress.ShowStatus("Done", False)
            wProgress.ProgressIndicator.Value = wProgress.ProgressIndicator.Maximum
            wProgress.Refresh()

            wProgress.Hide()
            wProgress.Close()
        End Try
    End Sub
End Class
