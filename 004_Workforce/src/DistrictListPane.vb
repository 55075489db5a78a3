' Shows districts in a grid, optionally limited to one country, and lets the user create, open,
' delete, select and print them. Loading starts from the form's Load event: LoadData wires the
' grid and menu handlers and queues LoadForm, which calls Refresh to query districts through
' DistrictFacade with the current filter, sort them by name and bind them to the grid. Databind
' and Reload change the shared _filter string and query again. CreateNew and Open show a modal
' DistrictForm, query again afterwards, and Open then reselects the edited district.
Imports Common
Imports Framework.Gui

Partial Friend NotInheritable Class DistrictListPane
    Inherits BaseListPane


#Region " Private Variables "

    ''' <summary>
    ''' Grid row index that Open selects again after the list has been reloaded.
    ''' </summary>
    Private _lastindex As Integer = 0

    ''' <summary>
    ''' Where-clause text used by Refresh; an empty string means no restriction.
    ''' </summary>
    Private _filter As String = String.Empty

    ''' <summary>
    ''' Country last passed to Databind, or Nothing; CreateNew uses it to prefill the new district's
    ''' country.
    ''' </summary>
    Private _currentcountry As Common.Business.Country

#End Region

#Region " Constructors "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        ' The handler is attached after InitializeComponent, so the grid and menu items exist by
        ' the time LoadData runs.
        AddHandler Me.Load, AddressOf List_Load

    End Sub

    Private Sub List_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)
        LoadData()
    End Sub


#End Region

#Region " Initialization "

    '****************************************************************************
    'LoadData
    '****************************************************************************
    Public Sub LoadData()

        Me.Cursor = Cursors.WaitCursor
        ' BeginInvoke queues LoadForm until the Load handler returns, so the wait cursor is reset
        ' once the grid is filled, and InitLinks runs first.
        Me.BeginInvoke(New RefreshCallback(AddressOf LoadForm))
        ' InitLinks adds handlers on each call, so LoadData must run once per pane or every event
        ' would fire its handler more than once.
        InitLinks()

    End Sub

    ''' <summary>
    ''' Runs through BeginInvoke on the UI thread and restores the cursor that LoadData set.
    ''' </summary>
    Private Sub LoadForm()

        Refresh()
        Me.Cursor = Cursors.Default

    End Sub

#End Region


#Region " Public Overrides "

    '****************************************************************************
    'BindData
    '****************************************************************************
    Public Overrides Sub Databind(ByVal item As Object)

        ' Only a Country item changes the filter; any other item leaves _filter as it is and just
        ' reloads with it.
        If TypeOf item Is Common.Business.Country Then
            _currentcountry = CType(item, Common.Business.Country)
            _filter = Database.Columns.District.CountryID + " = " + _currentcountry.CountryID.ToString
        End If

        ApplyFilter()

    End Sub

    Private Sub ApplyFilter()

        ' Each call puts "1=1 AND " in front of _filter, so _filter must hold only a bare condition
        ' beforehand, as Reload and Databind set it.
        If _filter.Length > 0 Then _filter = "1=1 AND " & _filter
        LoadForm()

    End Sub

    '****************************************************************************
    'ReloadList
    '****************************************************************************
    Public Overrides Sub Reload(ByVal filter As String)

        ' The caller's text replaces any country filter that Databind set before.
        _filter = filter
        ApplyFilter()

    End Sub

    '****************************************************************************
    'Check
    '****************************************************************************
    Public Overrides Sub Check()

    End Sub

    '****************************************************************************
    'UnCheck
    '****************************************************************************
    Public Overrides Sub UnCheck()

    End Sub

    '****************************************************************************
    'Refresh
    '****************************************************************************
    Public Overrides Sub Refresh()

        Try

            Dim t As Schema.DistrictTable
            Dim f As New Database.DistrictFacade

            ' With a country filter the query text becomes, for CountryID 7, "1=1 AND <CountryID
            ' column> = 7 ORDER BY <Name column>"; without one it is "1=1 ORDER BY <Name column>".
            Dim where As String = "1=1"
            ' A non-empty _filter replaces the bare "1=1", so the ORDER BY clause is appended in
            ' both cases.
            If _filter.Length > 0 Then where = _filter
            where = where & " ORDER BY " & Database.Columns.District.Name

            ' Any failure in the query or the binding is shown in a message box and leaves the
            ' grid as it was.
            t = f.GetDistrictTableWhere(where)

            DistrictList.DataBind(t)

        Catch e As Exception
            MessageBox.Show(e.Message)

        End Try

    End Sub


#End Region


#Region " Links "

#Region " Public Methods "

    '****************************************************************************
    'InitLinks
    '****************************************************************************
    Private Sub InitLinks()

        ' SelectionChanged has an empty body, so selection changes have no effect here.
        AddHandler DistrictList.SelectionChanged, AddressOf SelectionChanged
        AddHandler DistrictList.DoubleClick, AddressOf OpenDistrict
        AddHandler cmiNew.Click, AddressOf CreateNewClick
        AddHandler cmiDelete.Click, AddressOf DeleteClick
        AddHandler cmiSelectAll.Click, AddressOf SelectAllClick
        AddHandler cmiPrint.Click, AddressOf PrintClick
        AddHandler cmiOpen.Click, AddressOf OpenDistrict

    End Sub

    '****************************************************************************
    'SelectionChanged
    '****************************************************************************
    Private Sub SelectionChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)


    End Sub

    '****************************************************************************
    'CreateNewClick
    '****************************************************************************
    Private Sub CreateNewClick(ByVal sender As Object, ByVal e As System.EventArgs)

        CreateNew()

    End Sub

    '****************************************************************************
    'DeleteClick
    '****************************************************************************
    Private Sub DeleteClick(ByVal sender As Object, ByVal e As System.EventArgs)

        Delete()

    End Sub

    ''' <summary>
    ''' Deletes every selected district by its DistrictID and reloads the grid once at the end.
    ''' </summary>
    Public Overrides Sub Delete()

        Try

            If DistrictList.SelectedRows.Count <= 0 Then Exit Sub

            Dim f As New Database.DistrictFacade
            Dim i As Integer

            Dim row As DataGridViewRow = Nothing

            ' Each row gets its own Try, so one failed delete shows its message and the loop goes
            ' on to the remaining rows.
            For i = 0 To DistrictList.SelectedRows.Count - 1

                Try

                    row = DistrictList.SelectedRows.Item(i)

                    ' Each grid row carries its DistrictRow in Tag, and the ID comes from there,
                    ' not from the cell values.
                    Dim s As Schema.DistrictRow = DirectCast(DistrictList.SelectedRows.Item(i).Tag, Schema.DistrictRow)
                    f.DeleteDistrict(s.DistrictID)

                Catch ex As Exception
                    MessageBox.Show(ex.Message)

                End Try

            Next

            ' The refresh happens after all deletes, so deleted rows disappear from the grid in
            ' one reload.
            Refresh()

        Catch e As Exception
            '   An error occured - nothing to do.

        End Try

    End Sub

    '****************************************************************************
    'SelectAllClick
    '****************************************************************************
    Private Sub SelectAllClick(ByVal sender As Object, ByVal e As System.EventArgs)

        SelectAll()

    End Sub

    Public Overrides Sub SelectAll()

        DistrictList.SelectAll()

    End Sub

    '****************************************************************************
    'PrintClick
    '****************************************************************************
    Private Sub PrintClick(ByVal sender As Object, ByVal e As System.EventArgs)

        Try

            ' With nothing selected, printing is skipped.
            If DistrictList.SelectedRows.Count <= 0 Then Exit Sub
            Print()

        Catch ex As Exception

        End Try

    End Sub

    Private Sub OpenDistrict(ByVal sender As Object, ByVal e As System.EventArgs)

        Open()

    End Sub

    Public Overrides Sub CreateNew()


        Try

            Dim c As New Common.Business.District

            ' Without a prior Databind with a Country, the new district keeps its default
            ' CountryID.
            If Not _currentcountry Is Nothing Then
                c.CountryID = _currentcountry.CountryID
            End If

            ' ShowDialog blocks until the form closes, so Refresh afterwards picks up a district
            ' saved there.
            Dim d As New DistrictForm(c)
            d.ShowDialog()
            d.Dispose()

            Refresh()

        Catch e As Exception
            '   An error occured - nothing to do.

        End Try

    End Sub

    Public Overrides Sub Open()

        Try

            ' Only the first selected row is opened, even when several are selected.
            If DistrictList.SelectedRows.Count <= 0 Then Exit Sub

            ' Store the index of the currently selected item so that when we refresh
            ' we can set the focus on the previously selected item.
            _lastindex = DistrictList.SelectedRows(0).Index

            '   Just retrieve whatever row tag this was stored with...
            Dim m As Schema.DistrictRow = DirectCast(DistrictList.SelectedRows(0).Tag, Schema.DistrictRow)

            Dim d As New DistrictForm(New Common.Business.District(m))
            d.ShowDialog()
            d.Dispose()

            Refresh()
            ' After the reload the row order can change, for example when the name was edited, so
            ' the row is found again by DistrictID. If no row has that ID, the index saved before
            ' the dialog is used.
            For Each objRow As DataGridViewRow In DistrictList.Rows
                If DirectCast(objRow.Tag, Schema.DistrictRow).DistrictID = m.DistrictID Then _lastindex = objRow.Index
            Next

            With DistrictList
                ' Clears the selection that binding leaves on the first row before selecting the
                ' edited district and moving the current cell to it.
                .Rows(0).Selected = False
                .Rows(_lastindex).Selected = True
                .CurrentCell = .Rows(_lastindex).Cells(0)
            End With

        Catch e As Exception
            '   An error occured - nothing to do.

        End Try

    End Sub

    ''' <summary>
    ''' Printing is left to the grid, and any error is shown in a message box.
    ''' </summary>
    Public Overrides Sub Print()

        Try
            DistrictList.Print()
        Catch ex As Exception
            MessageBox.Show(ex.Message)

        End Try

    End Sub

#End Region

#End Region

    ''' <summary>
    ''' Matches LoadForm's parameterless signature so it can be passed to BeginInvoke in LoadData.
    ''' </summary>
    Public Delegate Sub RefreshCallback()

End Class
