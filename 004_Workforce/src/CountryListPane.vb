''' <summary>
''' Lists countries in a grid and runs the create, open, delete, select-all and print actions of the
''' shared list pane for them. On Load, RefreshAsync shows a wait cursor, queues RefreshList with
''' BeginInvoke and attaches the grid and menu handlers. RefreshList calls the overridden Refresh,
''' which builds a filter from Criteria, loads rows through CountryFacade and binds them to
''' CountryGrid. Reload stores new criteria, and every later Refresh reuses them. Editing actions
''' show CountryForm modally, then call Refresh, and read each row's CountryRow from its Tag.
''' </summary>
Friend NotInheritable Class CountryListPane
    Inherits Framework.Gui.BaseListPane

    ''' <summary>
    ''' Index of the row to reselect after Open edits a country; only Open reads or writes it.
    ''' </summary>
    Dim RowIndex As Integer = 0
    ''' <summary>
    ''' Filter text set by Reload and read by each Refresh; empty means no filter.
    ''' </summary>
    Dim Criteria As String = String.Empty

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        AddHandler MyBase.Load, AddressOf CountryListPane_Load

    End Sub

    Private Sub CountryListPane_Load(ByVal sender As Object, ByVal e As EventArgs)
        RefreshAsync()
    End Sub

    Public Delegate Sub RefreshCallback()

    Public Sub RefreshAsync()

        Cursor = Cursors.WaitCursor
        ' BeginInvoke queues the load on the message loop, so it runs after this method returns
        ' and RefreshList resets the cursor after the load.
        BeginInvoke(New RefreshCallback(AddressOf RefreshList))
        AttachHandlers()

    End Sub

    Private Sub RefreshList()

        ' Refresh runs synchronously here, so the default cursor returns only once the grid is
        ' rebound or the error box is closed.
        Refresh()
        Cursor = Cursors.Default

    End Sub

    Public Overrides Sub Databind(ByVal value As Object)
        ' The value argument is ignored; the grid is rebuilt from Criteria instead.
        LoadList()
    End Sub

    Private Sub LoadList()

        ' Refresh sends Criteria as it stands; the facade writes the WHERE itself.
        RefreshList()

    End Sub

    Public Overrides Sub Reload(ByVal newCriteria As String)

        ' The new criteria stay in force for all later refreshes, including those after create,
        ' open and delete.
        Me.Criteria = newCriteria
        LoadList()

    End Sub

    Public Overrides Sub Check()
    End Sub

    Public Overrides Sub UnCheck()
    End Sub

    ''' <summary>
    ''' This overrides Control.Refresh, so any Refresh call on this pane queries the database and
    ''' rebinds the grid. On any exception the error is shown, and the grid keeps its previous rows.
    ''' </summary>
    Public Overrides Sub Refresh()

        Try
            Dim dtCountry As Schema.CountryTable
            Dim facade As Database.CountryFacade = New Database.CountryFacade

            ' With no criteria, 1=1 keeps the clause valid once the ordering is appended: empty
            ' Criteria gives "1=1 Order By " followed by the column name.
            Dim tmpCriteria As String = "1=1"

            ' A Nothing criteria from Reload makes Length throw, which the Catch below reports.
            If Me.Criteria.Length > 0 Then
                tmpCriteria = Me.Criteria
            End If

            ' Ordering is always appended, so criteria passed to Reload must not carry their own
            ' Order By.
            tmpCriteria = tmpCriteria & " Order By " & Database.Columns.Country.Name

            dtCountry = facade.GetCountryTableWhere(tmpCriteria)

            Me.CountryGrid.DataBind(dtCountry)

        Catch ex As Exception
            MessageBox.Show(ex.Message)

        End Try

    End Sub

    Private Sub AttachHandlers()

        AddHandler CountryGrid.SelectionChanged, AddressOf CountryListGrid_SelectionChanged
        AddHandler Me.CountryGrid.DoubleClick, AddressOf CountryList_DoubleClick
        AddHandler NewMenuItem.Click, AddressOf NewCountry_Click
        AddHandler DeleteMenuItem.Click, AddressOf DeleteCountry_Click
        AddHandler SelectAllMenuItem.Click, AddressOf SelectAllCountry_Click
        AddHandler PrintMenuItem.Click, AddressOf PrintCountry_Click
        AddHandler OpenMenuItem.Click, AddressOf CountryList_DoubleClick

    End Sub

    Private Sub CountryListGrid_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub NewCountry_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        CreateNew()
    End Sub

    Private Sub DeleteCountry_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Delete()
    End Sub

    Public Overrides Sub Delete()

        Try
            If Me.CountryGrid.SelectedRows.Count <= 0 Then
                Exit Sub
            End If

            Dim facade As Database.CountryFacade = New Database.CountryFacade

            Dim ii As Integer
            Dim row As DataGridViewRow = Nothing

            ' Each selected row is deleted on its own, so a failed delete or a Tag that is not a
            ' CountryRow skips only that row.
            For ii = 0 To Me.CountryGrid.SelectedRows.Count - 1

                Try
                    row = Me.CountryGrid.SelectedRows.Item(ii)
                    Dim dtRow As Schema.CountryRow = CType(Me.CountryGrid.SelectedRows.Item(ii).Tag, Schema.CountryRow)
                    facade.DeleteCountry(dtRow.CountryID)

                Catch ex As Exception

                End Try

            Next

            ' One refresh after the loop rebinds the grid so removed countries disappear.
            Refresh()

        Catch Ex As Exception

        End Try

    End Sub

    Private Sub SelectAllCountry_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        SelectAll()
    End Sub

    Public Overrides Sub SelectAll()
        Me.CountryGrid.SelectAll()
    End Sub

    Private Sub PrintCountry_Click(ByVal sender As Object, ByVal e As System.EventArgs)

        Try

            ' The menu prints only when a row is selected; calling Print directly has no such
            ' check.
            If Me.CountryGrid.SelectedRows.Count <= 0 Then
                Exit Sub
            End If

            Print()

            Exit Sub

        Catch Ex As Exception

        End Try

    End Sub

    Private Sub CountryList_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)
        Open()
    End Sub

    Public Overrides Sub CreateNew()

        Try

            ' A fresh Country gives the form an empty record to fill, and the list is refreshed
            ' after the dialog closes whether or not anything was saved.
            Dim objCountry As New Common.Business.Country()
            Dim countryFrm As CountryForm = New CountryForm(objCountry)
            countryFrm.ShowDialog()
            countryFrm.Dispose()
            Refresh()

        Catch ex As Exception
            MessageBox.Show(ex.Message)

        End Try

    End Sub

    Public Overrides Sub Open()

        Try

            If Me.CountryGrid.SelectedRows.Count <= 0 Then
                Exit Sub
            End If

            ' Only the first selected row is opened; its index is the fallback if the country is
            ' not found after the refresh.
            RowIndex = Me.CountryGrid.SelectedRows(0).Index

            Dim dtRow As Schema.CountryRow = CType(Me.CountryGrid.SelectedRows(0).Tag, Schema.CountryRow)
            Dim countryFrm As CountryForm = New CountryForm(New Common.Business.Country(dtRow))
            countryFrm.ShowDialog()
            countryFrm.Dispose()
            Refresh()
            ' Refresh reorders rows by name, so renaming a country can move it, and it is found
            ' again by CountryID.
            For Each objRow As DataGridViewRow In Me.CountryGrid.Rows
                If CType(objRow.Tag, Schema.CountryRow).CountryID = dtRow.CountryID Then RowIndex = objRow.Index
            Next

            With Me.CountryGrid
                ' Row 0 is deselected explicitly, then the edited row becomes selected and current
                ' so the user keeps their place.
                .Rows(0).Selected = False
                .Rows(RowIndex).Selected = True
                .CurrentCell = .Rows(RowIndex).Cells(0)
            End With

            Exit Sub

        Catch ex As Exception

        End Try

    End Sub

    Public Overrides Sub Print()

        Try

            ' Printing errors are shown to the user, while errors in Delete and Open pass
            ' silently.
            Me.CountryGrid.Print()

            Exit Sub

        Catch Ex As Exception
            MessageBox.Show(Ex.Message)

        End Try

    End Sub

End Class
