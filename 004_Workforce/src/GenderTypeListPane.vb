' Shows gender types in a grid pane and ties its menu items to create, open, delete, select-all
' and print actions. Loading sets a wait cursor, queues RefreshPage through BeginInvoke, and hooks
' the grid and menu events. Refresh builds a condition from _whereClause, fetches the rows through
' GenderTypeFacade sorted by name, and binds them to the grid. Reload and Databind reach Refresh
' by way of ApplyFilter, and the create, delete and open actions call Refresh after their change.
Imports System.Data.OleDb
Imports System.Data.SqlClient

Imports Common
Imports Framework.Gui

Imports Database
Imports Common.Business
Imports Framework

Partial Friend NotInheritable Class GenderTypeListPane
    Inherits BaseListPane

    ''' <summary>
    ''' Grid row to reselect after Open rebinds the grid; it is set from the clicked row and
    ''' replaced once the edited ID is found again.
    ''' </summary>
    Private intSelectedRowIndex As Integer = 0
    'Limit the initial list
    Private _whereClause As String = String.Empty

    Public Delegate Sub RefreshCallback()

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Loading starts from the Load event, so the pane exists when LoadData calls BeginInvoke.
        AddHandler Me.Load, AddressOf Me.GenderTypePane_Load
    End Sub

    Private Sub GenderTypePane_Load(ByVal sender As Object, ByVal e As EventArgs)

        LoadData()
    End Sub

    Public Sub LoadData()
        Cursor = Cursors.WaitCursor

        ' The call is queued rather than made directly, so Refresh runs after the load handler
        ' returns; RefreshPage also puts back the default cursor set just above.
        BeginInvoke(New RefreshCallback(AddressOf Me.RefreshPage))
        ' Runs on every LoadData call, so a second call attaches each handler again and each event
        ' then runs its handler twice.
        Me.CreateListEvents()


    End Sub

    Private Sub RefreshPage()
        Refresh()
        Cursor = Cursors.Default
    End Sub

    Public Overrides Sub Databind(ByVal e As Object)

        ApplyFilter()
    End Sub

    Private Sub ApplyFilter()
        ' Each call puts the looked-up string in front of the clause already held and then reloads
        ' the grid.
        _whereClause = StringTable.GetString(-2086228163) & _whereClause
        RefreshPage()
    End Sub

    Public Overrides Sub Reload(ByVal args As String)
        ' Replaces any earlier clause before ApplyFilter adds its prefix.
        _whereClause = args
        ApplyFilter()
    End Sub

    Public Overrides Sub Check()
    End Sub

    Public Overrides Sub UnCheck()
    End Sub

    Public Overrides Sub Refresh()
        Try



            Dim sqlFilter As String

            Dim filterFacade As New Database.GenderTypeFacade
            Dim filterTable As Schema.GenderTypeTable
            sqlFilter = "1=1"

            ' A non-empty clause replaces 1=1 outright, so it must be a complete condition on its
            ' own.
            If _whereClause.Length > 0 Then
                sqlFilter = _whereClause
            End If

            ' The sort is always appended, so any filter text must not carry its own ORDER BY;
            ' with no filter "1=1" and the sort are sent.
            sqlFilter = sqlFilter & " ORDER BY " & Database.Columns.GenderType.Name

            filterTable = filterFacade.GetGenderTypeTableWhere(sqlFilter)


            Me.Grid.DataBind(filterTable)

        Catch ex As Exception
            ' Failures in fetching or binding are only shown in a message and are not rethrown, so
            ' callers such as Delete and Open carry on.
            MessageBox.Show(ex.Message)

        End Try

    End Sub

    Private Sub CreateListEvents()

        AddHandler Grid.SelectionChanged, AddressOf Me.Grid_SelectionChanged


        AddHandler Grid.DoubleClick, AddressOf Me.ListView_DoubleClick


        'MENU EVENTS

        AddHandler Me.NewItem.Click, AddressOf Me.cmiNew_Click
        AddHandler Me.DeleteItem.Click, AddressOf Me.cmiDelete_Click
        AddHandler Me.SelectAllItem.Click, AddressOf Me.SelectAll_Click
        AddHandler PrintItem.Click, AddressOf Me.PrintMenu_Click
        AddHandler Me.OpenItem.Click, AddressOf Me.ListView_DoubleClick



    End Sub

    Private Sub Grid_SelectionChanged(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

#Region " Menu Code "

    Private Sub cmiNew_Click(ByVal sender As Object, ByVal e As EventArgs)
        CreateNew()
    End Sub

    Private Sub cmiDelete_Click(ByVal sender As Object, ByVal e As EventArgs)

        Delete()

    End Sub


    Public Overrides Sub Delete()
        Try
            ' With nothing selected, nothing is deleted and the grid is not refreshed.
            If Me.Grid.SelectedRows.Count <= 0 Then
                Return
            End If

            'Delete multiple selected items
            Dim facade As New Database.GenderTypeFacade
            Dim intCounter As Integer
            Dim uiDataGridRow As DataGridViewRow = Nothing

            For intCounter = 0 To Me.Grid.SelectedRows.Count - 1
                Try
                    uiDataGridRow = Me.Grid.SelectedRows(intCounter)
                    ' The row's Tag is cast to the GenderTypeRow bound to it, and that row's ID is
                    ' what the facade deletes.
                    Dim dataItem As Schema.GenderTypeRow = CType(Me.Grid.SelectedRows(intCounter).Tag, Schema.GenderTypeRow)

                    facade.DeleteGenderType(dataItem.GenderTypeID)
                Catch ex As Exception
                    ' A failed delete shows its message and the loop goes on with the next
                    ' selected row, so one bad row does not stop the rest.
                    MessageBox.Show(ex.Message)

                End Try
            Next

            ' A single refresh after the loop drops all deleted rows from the grid at once.
            Refresh()

        Catch ex As Exception

        End Try

    End Sub

    Private Sub SelectAll_Click(ByVal sender As Object, ByVal e As EventArgs)
        SelectAll()

    End Sub

    Public Overrides Sub SelectAll()
        Grid.SelectAll()
    End Sub

    Private Sub PrintMenu_Click(ByVal sender As Object, ByVal e As EventArgs)
        Try
            ' Printing is skipped when no row is selected.
            If Me.Grid.SelectedRows.Count <= 0 Then
                Return
            End If

            Me.Print()
        Catch ex As Exception

        End Try

    End Sub

    Private Sub ListView_DoubleClick(ByVal sender As Object, ByVal e As EventArgs)
        Open()
    End Sub

    Public Overrides Sub CreateNew()
        Try
            ' A blank GenderType goes to the form, and the grid is reloaded after the dialog
            ' closes whether or not anything was saved.
            Dim genderTypeNew As New Common.Business.GenderType
            Dim frmGenderTypeNew As New GenderTypeForm(genderTypeNew)

            frmGenderTypeNew.ShowDialog()
            frmGenderTypeNew.Dispose()
            Me.Refresh()
        Catch ex As Exception

        End Try
    End Sub

    Public Overrides Sub Open()
        Try

            If Me.Grid.SelectedRows.Count <= 0 Then
                Return
            End If

            ' The position is saved because Refresh rebinds the grid; the selection is restored by
            ' ID, and by this position when the ID is gone.
            intSelectedRowIndex = Me.Grid.SelectedRows(0).Index

            'Edit only one item

            Dim uiGenderTypeRow As Schema.GenderTypeRow = CType(Me.Grid.SelectedRows(0).Tag, Schema.GenderTypeRow)
            Dim uiGenderTypeDetail As New GenderTypeForm(New Common.Business.GenderType(uiGenderTypeRow))

            uiGenderTypeDetail.ShowDialog()
            uiGenderTypeDetail.Dispose()
            Me.Refresh()
            For Each objRow As DataGridViewRow In Me.Grid.Rows
                ' Matching by ID finds the edited item's new place after the re-sort by name; if
                ' the ID is gone, the index saved before the edit is kept.
                If CType(objRow.Tag, Schema.GenderTypeRow).GenderTypeID = uiGenderTypeRow.GenderTypeID Then intSelectedRowIndex = objRow.Index
            Next
            With Me.Grid
                ' Unselects the first row, then selects the found row and makes its first cell
                ' current so it is brought into view.
                .Rows(0).Selected = False
                .Rows(intSelectedRowIndex).Selected = True
                .CurrentCell = .Rows(intSelectedRowIndex).Cells(0)
            End With
        Catch ex As Exception

        End Try


    End Sub

    Public Overrides Sub Print()
        Try
            Me.Grid.Print()

        Catch ex As Exception
            MessageBox.Show(ex.Message)

        End Try
    End Sub
#End Region

End Class
