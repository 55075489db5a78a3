#Region " Imports "
Imports System.ComponentModel
Imports System.Windows.Forms
Imports Database
Imports Schema
Imports Common
Imports Common.Business
#End Region

Friend NotInheritable Class CityListPane

#Region " Constuctors "

    Sub New()
        MyBase.New()

        ' This call is required by the Win Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call
        AddHandler Me.Load, AddressOf CityListPane_Load
    End Sub

#End Region

#Region " Member Variables "
    Private currentRow As Integer = 0
    Private WhereClause As String = String.Empty
#End Region

    ''' <summary>
    ''' This matches LoadData's signature so LoadData can be passed to BeginInvoke.
    ''' </summary>
    Public Delegate Sub RefreshHandler()

#Region " Overridden Methods "
    Private Sub CityListPane_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ReloadAsync()
    End Sub

    ''' <summary>
    ''' Every call adds the grid and menu handlers again, so call this once per pane.
    ''' </summary>
    Public Sub ReloadAsync()

        Me.Cursor = Cursors.WaitCursor
        ' BeginInvoke queues LoadData until after the Load handler returns, and LoadData resets
        ' the cursor once the data is fetched.
        Me.BeginInvoke(New RefreshHandler(AddressOf LoadData))

        'Add events
        AddEvents()
    End Sub

    Private Sub LoadData()
        'Update data now
        Refresh()
        Cursor = Cursors.Default
    End Sub

    Public Overrides Sub Databind(ByVal obj As Object)
        ReloadList()
    End Sub

    Private Sub ReloadList()

        Me.LoadData()

    End Sub

    ''' <summary>
    ''' where is expected without the WHERE keyword, which the DAO adds.
    ''' </summary>
    Public Overrides Sub Reload(ByVal where As String)
        Me.WhereClause = where
        Me.ReloadList()
    End Sub

    Public Overrides Sub Check()

    End Sub

    Public Overrides Sub UnCheck()

    End Sub

    Public Overrides Sub Refresh()
        Try
            Dim dt As CityTable
            Dim db As New CityFacade
            Dim clause As String = "1=1"
            If Me.WhereClause.Length > 0 Then
                clause = Me.WhereClause
            End If
            ' ORDER BY is always appended; e.g. a WhereClause of "IsActive = 1" becomes
            ' "IsActive = 1 ORDER BY " plus the city name column.
            clause &= " ORDER BY " & Columns.City.Name
            dt = db.GetCityTableWhere(clause)
            CityList.DataBind(dt)
        Catch ex As Exception
#If DEBUG Then
            ' In release builds the error is dropped and the grid keeps its previous rows.
            Throw ex
#End If
        End Try
    End Sub

    Private Sub AddEvents()
        'Add Grid events
        AddHandler CityList.SelectionChanged, AddressOf CityList_SelectionChanged
        AddHandler CityList.DoubleClick, AddressOf CityList_DoubleClick
        AddHandler cmiNew.Click, AddressOf cmiNew_Click
        AddHandler cmiDelete.Click, AddressOf cmiDelete_Click
        AddHandler cmiSelectAll.Click, AddressOf cmiSelectAll_Click
        AddHandler cmiPrint.Click, AddressOf cmiPrint_Click
        ' The Open menu item shares the double-click handler.
        AddHandler cmiOpen.Click, AddressOf CityList_DoubleClick
    End Sub

    Private Sub CityList_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub cmiNew_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        CreateNew()
    End Sub

    Private Sub cmiDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Delete()
    End Sub

    Public Overrides Sub Delete()
        Try
            If CityList.SelectedRows.Count <= 0 Then Exit Sub

            Dim db As New CityFacade
            Dim i As Integer
            Dim row As DataGridViewRow = Nothing
            For i = 0 To CityList.SelectedRows.Count - 1
                ' Each row is deleted in its own Try, so in release builds one failed delete does
                ' not stop the rest.
                Try
                    row = CityList.SelectedRows(i)
                    ' Each grid row must carry its CityRow in Tag.
                    Dim obj As CityRow = CityList.SelectedRows(i).Tag
                    db.DeleteCity(obj.CityID)
                Catch ex As Exception
#If DEBUG Then
                    Throw ex
#End If
                End Try
            Next
            ' The grid reloads once, after all deletes.
            Refresh()
        Catch ex As Exception
#If DEBUG Then
            Throw ex
#End If
        End Try
    End Sub

    Private Sub cmiSelectAll_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        SelectAll()
    End Sub

    Public Overrides Sub SelectAll()
        Me.CityList.SelectAll()
    End Sub

    Private Sub cmiPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            If CityList.SelectedRows.Count <= 0 Then Exit Sub
            Print()
        Catch ex As Exception
#If DEBUG Then
            Throw ex
#End If
        End Try
    End Sub

    Private Sub CityList_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)
        Open()
    End Sub

    Public Overrides Sub CreateNew()
        Try
            Dim obj As New City
            Dim dlg As New CityForm(obj)
            dlg.ShowDialog()
            dlg.Dispose()
            ' The grid reloads whatever the dialog result.
            Refresh()
        Catch ex As Exception
#If DEBUG Then
            Throw ex
#End If
        End Try
    End Sub

    Public Overrides Sub Open()
        Try
            If Me.CityList.SelectedRows.Count <= 0 Then Exit Sub
            'Save our area of the grid so we can reselect it after refresh
            Me.currentRow = Me.CityList.SelectedRows(0).Index
            Dim obj As CityRow = Me.CityList.SelectedRows(0).Tag

            'Kick off the dialog
            Dim dlg As New CityForm(New City(obj))
            dlg.ShowDialog()
            dlg.Dispose()
            'The objects have been updated, so lets refresh the grid with the current objects
            Refresh()
            For Each objRow As DataGridViewRow In Me.CityList.Rows
                If CType(objRow.Tag, CityRow).CityID = obj.CityID Then Me.currentRow = objRow.Index
            Next

            'Select our current row
            With Me.CityList
                ' On an empty or shortened list these indexes throw, and the empty Catch leaves
                ' the selection as the refresh left it.
                .Rows(0).Selected = False
                .Rows(Me.currentRow).Selected = True
                .CurrentCell = .Rows(Me.currentRow).Cells(0)
            End With
        Catch ex As Exception
            'something got messed up
        End Try
    End Sub

    Public Overrides Sub Print()
        Try
            Me.CityList.Print()
        Catch ex As Exception
#If DEBUG Then
            Throw ex
#End If
        End Try
    End Sub

#End Region

End Class
