' Lists week-day records in a grid and lets the user open, create, delete, select all and print
' them through grid and context-menu events. Loading is deferred: Load calls RefreshWithCursor,
' which queues OnDatabind so that Refresh queries Database.WeekDayFacade with the stored filter
' and binds the result. Reload stores a new filter and rebinds at once. Dialog-based edits in Open
' and CreateNew always end with a Refresh, and Open then puts the selection back on the edited
' record.
Imports Framework.Gui
Imports Common

Friend NotInheritable Class WeekDayListPane

    ''' <summary>
    ''' Row index that Open reselects after reloading the grid, so the record just edited stays
    ''' highlighted.
    ''' </summary>
    Private _selectedIndex As Integer = 0
    ''' <summary>
    ''' Filter condition stored by Reload; empty means every week day is listed.
    ''' </summary>
    Private _whereClause As String = String.Empty

    Public Sub New()
        InitializeComponent()
        ' The first fetch waits until the control is loaded rather than running in the
        ' constructor.
        AddHandler Me.Load, AddressOf OnLoad
    End Sub

    'This Event triggers when the Grid is first loaded
    Private Sub OnLoad(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.RefreshWithCursor()
    End Sub

    Public Sub RefreshWithCursor()

        Me.Cursor = Cursors.WaitCursor

        ' BeginInvoke queues the reload until the current message has been handled, so the grid
        ' fills after this method returns and the wait cursor is reset after that.
        Me.BeginInvoke(New RefreshAction(AddressOf OnDatabind))

        AddPanels()

    End Sub

    Private Sub OnDatabind()
        Me.Refresh()
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' The results argument is ignored; data is always read again from the database.
    ''' </summary>
    Public Overrides Sub Databind(ByVal results As Object)
        BindData()
    End Sub

    Private Sub BindData()
        ' Callers pass the condition without the keyword; Reload("EntityID = 5") becomes "1=1 AND
        ' EntityID = 5".
        If _whereClause.Length > 0 Then _whereClause = "1=1 AND " & _whereClause
        Me.OnDatabind()
    End Sub

    Public Overrides Sub Reload(ByVal whereClause As String)
        Me._whereClause = whereClause
        Me.BindData()
    End Sub

    Public Overrides Sub Check()
    End Sub

    Public Overrides Sub UnCheck()
    End Sub

    Public Overrides Sub Refresh()
        Try
            Dim data As Schema.WeekDayTable
            Dim db As New Database.WeekDayFacade
            Dim whereClause As String = "1=1"
            ' A stored clause replaces the default completely, and " ORDER BY " plus the column
            ' name is then appended to whichever clause is used.
            If _whereClause.Length > 0 Then
                whereClause = _whereClause
            End If

            ' With no stored filter, "1=1" becomes "1=1 ORDER BY " followed by the week-day column
            ' name.
            whereClause += " ORDER BY " & Database.Columns.WeekDay.Name
            data = db.GetWeekDayTableWhere(whereClause)

            ' On any failure the message is shown, and the grid keeps showing its previous rows.
            WeekDayList.DataBind(data)
        Catch ex As Exception
            MessageBox.Show(ex.Message)

        End Try

    End Sub

    Private Sub AddPanels()
        ' cmiOpen reuses the double-click handler, so both actions open the first selected row.
        AddHandler WeekDayList.SelectionChanged, AddressOf WeekDayList_SelectionChanged
        AddHandler WeekDayList.DoubleClick, AddressOf WeekDayList_DoubleClick
        AddHandler cmiNew.Click, AddressOf NewItem_Click
        AddHandler cmiDelete.Click, AddressOf cmiDelete_Click
        AddHandler cmiSelectAll.Click, AddressOf SelectAll_Click
        AddHandler cmiPrint.Click, AddressOf cmiPrint_Click
        AddHandler cmiOpen.Click, AddressOf WeekDayList_DoubleClick
    End Sub

    Private Sub WeekDayList_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub NewItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.CreateNew()
    End Sub

    Private Sub cmiDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Delete()
    End Sub

    Public Overrides Sub Delete()
        Try
            ' With nothing selected, the method returns without reloading the grid.
            If WeekDayList.SelectedRows.Count <= 0 Then
                Exit Sub
            End If

            Dim db As New Database.WeekDayFacade
            Dim x As Integer
            Dim row As DataGridViewRow = Nothing

            For x = 0 To WeekDayList.SelectedRows.Count - 1

                Try
                    row = WeekDayList.SelectedRows(x)
                    ' Each grid row's Tag must hold a Schema.WeekDayRow; a failed cast or delete
                    ' shows its message and the loop carries on with the next row.
                    Dim tableRow As Schema.WeekDayRow = DirectCast(WeekDayList.SelectedRows(x).Tag, Schema.WeekDayRow)
                    db.DeleteWeekDay(tableRow.WeekDayID)
                Catch e As Exception
                    MessageBox.Show(e.Message)
                End Try
            Next
            ' The grid reloads once, after all deletions have been attempted.
            Me.Refresh()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub SelectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        SelectAll()
    End Sub

    Public Overrides Sub SelectAll()
        WeekDayList.SelectAll()
    End Sub

    Private Sub cmiPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            ' Printing is skipped when no rows are selected.
            If WeekDayList.SelectedRows.Count <= 0 Then
                Exit Sub
            End If
            Print()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub WeekDayList_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Open()
    End Sub

    Public Overrides Sub CreateNew()
        Try
            ' A new, empty business object is passed to the form, and the grid reloads when the
            ' dialog closes, whether or not anything was saved.
            Dim tWeekDay As New Common.Business.WeekDay
            Dim f As New WeekDayForm(tWeekDay)
            f.ShowDialog()
            f.Dispose()
            Me.Refresh()
        Catch ex As Exception

        End Try

    End Sub

    Public Overrides Sub Open()

        Try
            If WeekDayList.SelectedRows.Count <= 0 Then Exit Sub
            ' Kept as a fallback in case the edited record is not found after the reload.
            _selectedIndex = WeekDayList.SelectedRows(0).Index

            Dim tableRow As Schema.WeekDayRow = DirectCast(WeekDayList.SelectedRows(0).Tag, Schema.WeekDayRow)
            Dim f As New WeekDayForm(New Common.Business.WeekDay(tableRow))
            f.ShowDialog()
            f.Dispose()
            Me.Refresh()
            ' Finds the edited record's new position by ID; if the reload put it at index 3, index
            ' 3 is reselected.
            For Each objRow As DataGridViewRow In WeekDayList.Rows
                If DirectCast(objRow.Tag, Schema.WeekDayRow).WeekDayID = tableRow.WeekDayID Then _selectedIndex = objRow.Index
            Next

            With WeekDayList
                ' If the reload leaves no rows, this throws and the empty catch ends the method
                ' quietly.
                .Rows(0).Selected = False
                .Rows(_selectedIndex).Selected = True
                .CurrentCell = .Rows(_selectedIndex).Cells(0)
            End With

        Catch ex As Exception

        End Try

    End Sub

    Public Overrides Sub Print()
        Try
            WeekDayList.Print()
        Catch ex As Exception
            MessageBox.Show(ex.Message)

        End Try
    End Sub

    ''' <summary>
    ''' Parameterless delegate matching OnDatabind, so BeginInvoke can queue it.
    ''' </summary>
    Public Delegate Sub RefreshAction()

End Class
