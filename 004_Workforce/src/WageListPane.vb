' Lists wage records in a grid, filtered to the employee or wage type the pane is bound to, and
' lets the user open, create, delete and print them. Databind or Reload set filterText and call
' Refresh, which builds a WHERE clause from it, asks WageFacade for a table and binds it to
' WageGrid. Create and open show WageForm as a modal dialog and then reload the grid. LoadData
' queues the first refresh and attaches the grid and menu handlers when the pane loads.
Imports Framework
Imports Framework.Gui
Imports Common.Business
Imports Database
Imports Common

Friend NotInheritable Class WageListPane

    ''' <summary>
    ''' Row index to reselect after Open; it is replaced by the edited record's position once the
    ''' list reloads.
    ''' </summary>
    Private selectedIndex As Integer = 0

    ''' <summary>
    ''' Set by Databind and read by CreateNew to prefill a new wage; each Databind call overwrites
    ''' only the field matching the bound object's type, so both can stay set.
    ''' </summary>
    Private currentEmployee As Employee
    Private currentWageType As WageType

    ''' <summary>
    ''' Extra condition ANDed into the query; empty means every wage is listed.
    ''' </summary>
    Private filterText As String = String.Empty

    Public Sub New()
        InitializeComponent()
        AddHandler Load, AddressOf WageListPane_Load
    End Sub

    Private Sub WageListPane_Load(ByVal sender As Object, ByVal e As System.EventArgs)
        LoadData()
    End Sub

    Public Sub LoadData()
        Cursor = Cursors.WaitCursor
        ' BeginInvoke posts the refresh to the message queue, so it runs after Load returns and
        ' the handlers below are attached. The cursor is reset after the refresh actually runs.
        BeginInvoke(New RefreshCallback(AddressOf RefreshList))
        AttachHandlers()
    End Sub

    Private Sub RefreshList()
        Refresh()
        Cursor = Cursors.Default
    End Sub

    Public Overrides Sub Databind(ByVal dataObject As Object)
        If TypeOf dataObject Is Employee Then
            currentEmployee = CType(dataObject, Employee)
            ' For an employee with ID 7 this becomes the EmployeeID column name followed by "=7",
            ' replacing any earlier filter.
            filterText = Database.Columns.Wage.EmployeeID & "=" & currentEmployee.EmployeeID.ToString
        End If

        If TypeOf dataObject Is WageType Then
            currentWageType = CType(dataObject, WageType)
            filterText = Database.Columns.Wage.WageTypeID & "=" & currentWageType.WageTypeID.ToString
        End If
        ' Any other object type leaves the filter unchanged but still reloads the grid.
        ApplyFilter()
    End Sub

    Private Sub ApplyFilter()
        RefreshList()
    End Sub

    Public Overrides Sub Reload(ByVal filter As String)
        ' The text is appended verbatim after " AND ", so it must be a complete SQL condition.
        filterText = filter
        ApplyFilter()
    End Sub

    Public Overrides Sub Check()

    End Sub

    Public Overrides Sub UnCheck()

    End Sub

    Public Overrides Sub Refresh()
        Try
            Dim wTable As Schema.WageTable
            Dim wFacade As New Database.WageFacade
            ' With no filter the clause starts from Database.Constants.True, so the ORDER BY
            ' appended below always follows a condition.
            Dim wWhere As String = Database.Constants.True

            If filterText.Length > 0 Then
                wWhere &= " AND " & filterText
            End If

            ' Sorting by State comes last so it follows every condition.
            wWhere &= " ORDER BY " & Database.Columns.Wage.State

            wTable = wFacade.GetWageTableWhere(wWhere)

            WageGrid.DataBind(wTable)
        Catch ex As Exception
            MessageBox.Show(ex.Message)

        End Try
    End Sub

    Private Sub AttachHandlers()
        AddHandler WageGrid.SelectionChanged, AddressOf WageGrid_SelectionChanged
        AddHandler WageGrid.DoubleClick, AddressOf OpenMenuItem_Click
        AddHandler NewMenuItem.Click, AddressOf NewMenuItem_Click
        AddHandler DeleteMenuItem.Click, AddressOf DeleteMenuItem_Click
        AddHandler SelectAllMenuItem.Click, AddressOf SelectAllMenuItem_Click
        AddHandler PrintMenuItem.Click, AddressOf PrintMenuItem_Click
        AddHandler OpenMenuItem.Click, AddressOf OpenMenuItem_Click
    End Sub

    Private Sub WageGrid_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub NewMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        CreateNew()
    End Sub

    Private Sub DeleteMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Delete()
    End Sub

    Public Overrides Sub Delete()
        Try
            ' With nothing selected, Delete returns without deleting or reloading.
            If Not WageGrid.SelectedRows.Count > 0 Then
                Exit Sub
            End If

            Dim wFacade As New Database.WageFacade
            Dim i As Integer
            Dim row As System.Windows.Forms.DataGridViewRow = Nothing
            ' Each selected row is deleted by the WageID of the WageRow in its Tag; a failure
            ' shows its message and the loop moves on to the next row.
            For i = 0 To WageGrid.SelectedRows.Count - 1
                Try
                    row = WageGrid.SelectedRows(i)
                    Dim wData As Schema.WageRow = CType(WageGrid.SelectedRows(i).Tag, Schema.WageRow)

                    wFacade.DeleteWage(wData.WageID)
                Catch ex As Exception
                    MessageBox.Show(ex.Message)

                End Try
            Next

            ' The grid is reloaded once, after all deletions.
            Refresh()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub SelectAllMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        SelectAll()
    End Sub

    Public Overrides Sub SelectAll()
        WageGrid.SelectAll()
    End Sub

    Private Sub PrintMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            ' Printing only starts when at least one row is selected.
            If Not WageGrid.SelectedRows.Count > 0 Then
                Exit Sub
            End If
            Print()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub OpenMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Open()
    End Sub

    Public Overrides Sub CreateNew()
        Try
            Dim wData As New Common.Business.Wage
            ' A new wage is tied to the employee and wage type last bound, so it appears under the
            ' current filter.
            If Not currentEmployee Is Nothing Then
                wData.EmployeeID = currentEmployee.EmployeeID
            End If

            If Not currentWageType Is Nothing Then
                wData.WageTypeID = currentWageType.WageTypeID
            End If

            Dim wWindow As New WageForm(wData)
            ' ShowDialog blocks until WageForm closes; the grid reloads whether or not anything
            ' was saved.
            wWindow.ShowDialog()
            wWindow.Dispose()

            Refresh()
        Catch ex As Exception

        End Try
    End Sub

    Public Overrides Sub Open()
        Try
            If Not WageGrid.SelectedRows.Count > 0 Then
                Exit Sub
            End If

            selectedIndex = WageGrid.SelectedRows(0).Index

            Dim wData As Schema.WageRow = CType(WageGrid.SelectedRows(0).Tag, Schema.WageRow)
            Dim wWindow As New WageForm(New Common.Business.Wage(wData))

            wWindow.ShowDialog()
            wWindow.Dispose()

            Refresh()
            ' The reload can move the record, since rows are ordered by State, so the new row with
            ' the same WageID is looked up; if none is found, the old index is kept.
            For Each objRow As DataGridViewRow In WageGrid.Rows
                If CType(objRow.Tag, Schema.WageRow).WageID = wData.WageID Then selectedIndex = objRow.Index
            Next

            ' The first row is deselected, then the found row is selected and made current so the
            ' grid scrolls to it.
            WageGrid.Rows(0).Selected = False
            WageGrid.Rows(selectedIndex).Selected = True
            WageGrid.CurrentCell = WageGrid.Rows(selectedIndex).Cells(0)

        Catch ex As Exception

        End Try
    End Sub

    Public Overrides Sub Print()
        Try
            WageGrid.Print()
        Catch ex As Exception
            MessageBox.Show(ex.Message)

        End Try
    End Sub

    ''' <summary>
    ''' Signature used by LoadData to queue RefreshList through BeginInvoke.
    ''' </summary>
    Public Delegate Sub RefreshCallback()

End Class
