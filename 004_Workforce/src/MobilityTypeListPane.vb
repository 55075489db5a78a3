' A list pane that shows mobility type records in a grid and lets the user create, open, delete,
' select all and print them, rebinding the grid after each change. On load, RefreshList wires the
' grid and menu handlers through PopulateTable and queues Databind_Menu, which calls Refresh.
' Refresh queries the facade with a filter built from strCriteria, which Reload sets, and binds
' the result. Delete, CreateNew and Open each finish by calling Refresh, and Open then uses
' iRowIndex to reselect the edited record.
Imports Framework

Friend NotInheritable Class MobilityTypeListPane
    Inherits Framework.Gui.BaseListPane
    Private iRowIndex As Integer = 0
    ''' <summary>
    ''' Filter text set by Reload; while it is empty, Refresh uses "(1 = 1)" so every row matches.
    ''' </summary>
    Private strCriteria As String = String.Empty

    Sub New()
        InitializeComponent()

        AddHandler Me.Load, AddressOf MobilityTypeTable_Load
    End Sub

    Private Sub MobilityTypeTable_Load(ByVal sender As Object, ByVal e As System.EventArgs)
        RefreshList()
    End Sub

#Region "Refresh"
    Public Sub RefreshList()


        Me.Cursor = Cursors.WaitCursor
        ' BeginInvoke queues the refresh until after this method returns, so PopulateTable runs
        ' first and the cursor is reset once the grid is actually rebound.
        Me.BeginInvoke(New RefreshCallback(AddressOf Databind_Menu))
        PopulateTable()

    End Sub

    Private Sub Databind_Menu()
        Refresh()
        Me.Cursor = Cursors.Default
    End Sub
#End Region

    ''' <summary>
    ''' State is not used; any call simply requeries and rebinds the grid.
    ''' </summary>
    Public Overrides Sub Databind(ByVal State As Object)
        LoadTable()
    End Sub

    Private Sub LoadTable()
        Databind_Menu()
    End Sub

    Public Overrides Sub Reload(ByVal Criteria As String)
        ' A non-empty criteria string gets "Deleted = 0 AND " prefixed, so "Name LIKE 'A%'"
        ' becomes "Deleted = 0 AND Name LIKE 'A%'". An empty one stays empty, and Refresh then
        ' falls back to "(1 = 1)".
        strCriteria = If(Criteria.Length > 0, "Deleted = 0 AND " & Criteria, Criteria)
        LoadTable()
    End Sub

    Public Overrides Sub Check()
    End Sub

    Public Overrides Sub UnCheck()
    End Sub

#Region "Populating Table"

    Public Overrides Sub Refresh()
        Try
            Dim MobilityTypeTable As Schema.MobilityTypeTable

            Dim MobilityTypefacade As New Database.MobilityTypeFacade
            Dim strFilter As String = "(1 = 1)"
            If strCriteria.Length > 0 Then
                strFilter = strCriteria
            End If

            ' ORDER BY is appended to the where text, so the facade receives, for example, "(1 =
            ' 1) ORDER BY " followed by the name column.
            strFilter &= " ORDER BY " & Database.Columns.MobilityType.Name
            MobilityTypeTable = MobilityTypefacade.GetMobilityTypeTableWhere(strFilter)
            MobilityTypeList.DataBind(MobilityTypeTable)

        Catch ex As Exception
            ' Query or binding errors are shown to the user instead of propagating to the caller.
            MessageBox.Show(ex.Message)
        End Try

    End Sub

#End Region


#Region "Command Handlers"
    Private Sub PopulateTable()
        AddHandler MobilityTypeList.SelectionChanged, AddressOf Select_Click
        AddHandler MobilityTypeList.DoubleClick, AddressOf Open_Click

        AddHandler cmiNew.Click, AddressOf New_Click
        AddHandler cmiDelete.Click, AddressOf Delete_Click

        'Context Menu
        AddHandler cmiSelectAll.Click, AddressOf SelectAll_Click
        AddHandler cmiPrint.Click, AddressOf Print_Click
        AddHandler cmiOpen.Click, AddressOf Open_Click
    End Sub

    Private Sub Select_Click(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    Private Sub New_Click(ByVal sender As Object, ByVal e As EventArgs)
        CreateNew()
    End Sub

    Private Sub Delete_Click(ByVal sender As Object, ByVal e As EventArgs)
        Delete()
    End Sub

    Public Overrides Sub Delete()
        Try
            If MobilityTypeList.SelectedRows.Count <= 0 Then Exit Sub
            Dim MobilityTypefacade As New Database.MobilityTypeFacade
            Dim i As Integer
            Dim row As DataGridViewRow = Nothing

            For i = 0 To MobilityTypeList.SelectedRows.Count - 1
                Try
                    row = MobilityTypeList.SelectedRows(i)

                    ' Each grid row carries its MobilityTypeRow in Tag, and the ID taken from it
                    ' is what the facade deletes.
                    Dim MobilityType As Schema.MobilityTypeRow = MobilityTypeList.SelectedRows(i).Tag

                    MobilityTypefacade.DeleteMobilityType(MobilityType.MobilityTypeID)

                Catch ex As Exception
                    ' A failure on one row is reported, and the loop goes on with the remaining
                    ' selected rows.
                    MessageBox.Show(ex.Message)
                End Try
            Next

            ' The grid is rebound only once, after the loop, so SelectedRows does not change while
            ' it is being iterated.
            Refresh()


        Catch ex As Exception
        End Try
    End Sub

    Private Sub SelectAll_Click(ByVal sender As Object, ByVal e As EventArgs)
        SelectAll()
    End Sub

    Public Overrides Sub [SelectAll]()
        Me.MobilityTypeList.SelectAll()
    End Sub

    Private Sub Print_Click(ByVal sender As Object, ByVal e As EventArgs)
        Try
            ' Printing only goes ahead when at least one row is selected.
            If MobilityTypeList.SelectedRows.Count <= 0 Then Exit Sub
            Print()

        Catch ex As Exception
        End Try
    End Sub

    Private Sub Open_Click(ByVal sender As Object, ByVal e As EventArgs)
        Open()
    End Sub


#End Region
#Region "Command Class Functions"
    Public Overrides Sub CreateNew()
        Try
            Dim MobilityType As New Common.Business.MobilityType
            Dim form As New MobilityTypeForm(MobilityType)
            form.ShowDialog()
            form.Dispose()
            ' The grid is requeried after the dialog closes, whether or not the new record was
            ' saved.
            Refresh()
        Catch ex As Exception
        End Try
    End Sub

    Public Overrides Sub Open()
        Try
            If MobilityTypeList.SelectedRows.Count <= 0 Then Exit Sub
            ' This is the row position before the rebind; it is kept if the record is not found
            ' again afterwards.
            iRowIndex = MobilityTypeList.SelectedRows(0).Index
            Dim MobilityType As Schema.MobilityTypeRow = Me.MobilityTypeList.SelectedRows(0).Tag

            Dim form As New MobilityTypeForm(New Common.Business.MobilityType(MobilityType))
            form.ShowDialog()
            form.Dispose()
            Refresh()
            ' The rebind re-sorts by name, so the edited record is found again by MobilityTypeID
            ' to get its new index.
            For Each objRow As DataGridViewRow In MobilityTypeList.Rows
                If CType(objRow.Tag, Schema.MobilityTypeRow).MobilityTypeID = MobilityType.MobilityTypeID Then iRowIndex = objRow.Index
            Next
            With MobilityTypeList
                ' The first row's selection is cleared before the remembered row is selected and
                ' made current.
                .Rows(0).Selected = False
                .Rows(iRowIndex).Selected = True
                .CurrentCell = .Rows(iRowIndex).Cells(0)
            End With

        Catch ex As Exception
        End Try

    End Sub

    Public Overrides Sub Print()
        Try
            Me.MobilityTypeList.Print()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' Has the same parameterless signature as Databind_Menu, so RefreshList can queue that method
    ''' through BeginInvoke.
    ''' </summary>
    Public Delegate Sub RefreshCallback()
End Class
