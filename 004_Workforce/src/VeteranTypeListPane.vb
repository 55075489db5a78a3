' Shows veteran type records in a grid and maps the context menu and double-click onto the base
' pane's CreateNew, Open, Delete, SelectAll and Print. Loading queues a refresh and wires
' handlers; Refresh queries through the facade with the stored filter, ordered by name, and binds
' the result. CreateNew and Open edit through a modal dialog and then refresh, and Open reselects
' the edited record by ID.
Partial Friend NotInheritable Class VeteranTypeListPane
    Inherits Framework.Gui.BaseListPane

#Region "Variables"
    ''' <summary>
    ''' Grid index of the row to select after Open; the pre-edit index is kept if the record's ID is
    ''' no longer found.
    ''' </summary>
    Private _LastRow As Integer = 0
    ''' <summary>
    ''' Filter text from Reload; each doDatabind call wraps it in another pair of parentheses, e.g.
    ''' Reload with Active = 1 stores (Active = 1).
    ''' </summary>
    Private _cWhere As String = String.Empty
    Public Delegate Sub RefreshHandler()
#End Region

#Region "Constructor"

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

#End Region

#Region "Loading"

    Private Sub vGrid_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ReloadGrid()

    End Sub

    Public Sub ReloadGrid()

        Cursor = Cursors.WaitCursor

        ' BeginInvoke returns at once, so handlers are wired before the query runs; DoRefresh
        ' later restores the default cursor.
        BeginInvoke(New RefreshHandler(AddressOf DoRefresh))

        AssignHandlers()

    End Sub

    Private Sub DoRefresh()

        Refresh()

        Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' The argument is ignored; the grid is re-queried with the current filter.
    ''' </summary>
    Public Overrides Sub Databind(ByVal obj As Object)

        doDatabind()

    End Sub

    Private Sub doDatabind()

        If _cWhere.Length > 0 Then _cWhere = "(" & _cWhere & ")"

        DoRefresh()

    End Sub

    Public Overrides Sub Reload(ByVal cWhere As String)

        _cWhere = cWhere

        doDatabind()

    End Sub

    Public Overrides Sub Check()

    End Sub

    Public Overrides Sub UnCheck()

    End Sub

    Public Overrides Sub Refresh()
        Dim oException As Exception

        ' Any exception from the query or the bind is shown, and the grid keeps what it showed
        ' before.
        Try

            Dim oVeteranType As Database.VeteranTypeFacade
            Dim dtVeteranType As Schema.VeteranTypeTable
            Dim cWhere As String

            oVeteranType = New Database.VeteranTypeFacade

            ' With no filter, the always-true condition keeps a condition ahead of Order By,
            ' giving 1 = 1 Order By followed by the name column.
            cWhere = " 1 = 1"

            If _cWhere.Length > 0 Then
                cWhere = _cWhere
            End If

            cWhere &= " Order By " & Database.Columns.VeteranType.Name

            dtVeteranType = oVeteranType.GetVeteranTypeTableWhere(cWhere)

            VeteranTypeList.DataBind(dtVeteranType)
        Catch oException
            MessageBox.Show(oException.Message)
        End Try

    End Sub

#End Region

#Region "Event Handlers"

    Private Sub AssignHandlers()

        AddHandler VeteranTypeList.SelectionChanged, AddressOf SelectionChanged
        AddHandler VeteranTypeList.DoubleClick, AddressOf DoubleClick
        AddHandler CmiNew.Click, AddressOf CreateNew
        AddHandler CmiDelete.Click, AddressOf Delete
        AddHandler CmiSelectAll.Click, AddressOf SelectAll
        AddHandler CmiPrint.Click, AddressOf Print
        ' The Open menu item shares the double-click handler.
        AddHandler CmiOpen.Click, AddressOf DoubleClick

    End Sub

    Private Sub SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs)


    End Sub

    Private Overloads Sub CreateNew(ByVal sender As Object, ByVal e As System.EventArgs)
        CreateNew()
    End Sub

    Private Overloads Sub Delete(ByVal sender As Object, ByVal e As System.EventArgs)

        Delete()

    End Sub

    Public Overrides Sub Delete()
        Dim oException As Exception

        Try

            ' No selection: nothing is deleted and no refresh happens.
            If VeteranTypeList.SelectedRows.Count <= 0 Then
                Exit Sub
            End If

            Dim oVeteranType As New Database.VeteranTypeFacade
            Dim ix As Integer
            Dim oRow As DataGridViewRow = Nothing

            ' Rows are deleted one by one; a failure shows its message and the loop goes on with
            ' the remaining rows before one final refresh.
            For ix = 0 To VeteranTypeList.SelectedRows.Count - 1

                Try
                    oRow = VeteranTypeList.SelectedRows(ix)
                    Dim oItem As Schema.VeteranTypeRow = VeteranTypeList.SelectedRows(ix).Tag

                    oVeteranType.DeleteVeteranType(oItem.VeteranTypeID)

                Catch oException
                    MessageBox.Show(oException.Message)
                End Try

            Next

            Refresh()
        Catch oException
        End Try
    End Sub

    Private Overloads Sub SelectAll(ByVal sender As Object, ByVal e As System.EventArgs)

        SelectAll()

    End Sub

    Public Overrides Sub SelectAll()

        VeteranTypeList.SelectAll()

    End Sub

    Private Overloads Sub Print(ByVal sender As Object, ByVal e As System.EventArgs)

        Try
            ' The menu command prints only when a row is selected; the Print override itself does
            ' not check.
            If VeteranTypeList.SelectedRows.Count <= 0 Then
                Return
            End If

            Print()

        Catch ex As Exception

        End Try

    End Sub

    Private Sub DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)

        Open()

    End Sub

#End Region

#Region "Implementations"

    Public Overrides Sub CreateNew()
        Dim oException As Exception

        Try

            ' A new empty business object goes to the dialog; the grid is refreshed whatever the
            ' dialog result.
            Dim oVeteranType As New Common.Business.VeteranType
            Dim oDialog As VeteranTypeForm

            oDialog = New VeteranTypeForm(oVeteranType)
            oDialog.ShowDialog()
            oDialog.Dispose()

            Refresh()
        Catch oException
        End Try

    End Sub

    Public Overrides Sub Open()
        Dim oException As Exception

        Try

            If VeteranTypeList.SelectedRows.Count <= 0 Then
                Exit Sub
            End If

            _LastRow = VeteranTypeList.SelectedRows(0).Index

            Dim oVeteranType As Schema.VeteranTypeRow
            Dim oDialog As VeteranTypeForm

            oVeteranType = VeteranTypeList.SelectedRows(0).Tag

            oDialog = New VeteranTypeForm(New Common.Business.VeteranType(oVeteranType))
            oDialog.ShowDialog()
            oDialog.Dispose()

            Refresh()
            ' Refresh re-sorts by name, so an edited record may move, e.g. from index 2 to 5 after
            ' a rename; matching on ID finds its new row.
            For Each objRow As DataGridViewRow In VeteranTypeList.Rows
                If CType(objRow.Tag, Schema.VeteranTypeRow).VeteranTypeID = oVeteranType.VeteranTypeID Then _LastRow = objRow.Index
            Next


            With VeteranTypeList
                ' An empty grid here makes Rows(0) throw, which the outer Catch swallows, leaving
                ' no row selected.
                .Rows(0).Selected = False
                .Rows(_LastRow).Selected = True
                .CurrentCell = .Rows(_LastRow).Cells(0)
            End With

        Catch oException
        End Try

    End Sub

    Public Overrides Sub Print()
        Try

            VeteranTypeList.Print()

        Catch ex As Exception
            MessageBox.Show(ex.Message)

        End Try
    End Sub

#End Region

End Class
