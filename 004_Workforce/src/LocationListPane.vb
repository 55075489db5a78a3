' Shows a grid of locations, optionally narrowed to one company or country, and drives create,
' open, delete, select-all and print for them. Databind or Reload sets a filter fragment.
' RefreshInternal adds the not-deleted condition, and Refresh appends the name ordering and fills
' the grid from the location facade. The Load handler wires the grid and menu handlers first, then
' the first fill runs through BeginInvoke. Every create, edit or delete refills the grid from the
' same filter.
Imports Common.Business
Imports Framework.Gui.Win
Imports Framework.Gui

Friend NotInheritable Class LocationListPane
	Inherits BaseListPane

#Region " Windows Form Designer generated code "

	Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        AddHandler Me.Load, AddressOf LocationListPane_Load
    End Sub

#End Region

#Region "Fields"
    ''' <summary>
    ''' Grid row index of the location being edited; Open moves it to the row with the same ID after
    ''' the grid refills.
    ''' </summary>
    Private selectedItem As Integer = 0
    ''' <summary>
    ''' Company and country from the last Databind. CreateNew copies their IDs onto a new location,
    ''' and binding one does not clear the other.
    ''' </summary>
    Private _company As Company
	Private _country As Country
	''' <summary>
	''' WHERE fragment without ordering; when it is empty, Refresh lists every non-deleted location.
	''' </summary>
	Private filter As String = String.Empty
#End Region

#Region "Methods"

    Private Sub LocationListPane_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)
        LoadGrid()
    End Sub

    Public Sub LoadGrid()
        Me.Cursor = Cursors.WaitCursor
        ' BeginInvoke defers the query until the message loop runs, so the cursor resets once
        ' the grid fills and the handlers below are attached first.
        Me.BeginInvoke(New RefreshCallback(AddressOf RefreshView))
        InitEventsHandler()
    End Sub

    Private Sub RefreshView()
        Refresh()
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' A Company argument replaces the filter with a test on its ID, and a Country argument does
    ''' the same for its country; any other argument keeps the previous filter. For company ID 5 the
    ''' query becomes "Deleted=0 AND ", the company ID column, "=5", then the name ordering.
    ''' </summary>
    Public Overrides Sub Databind(ByVal args As Object)
		If TypeOf args Is Company Then
			_company = CType(args, Company)
			filter = Database.Columns.Location.CompanyID & "=" & _company.CompanyID.ToString
		End If
		If TypeOf args Is Country Then
			_country = CType(args, Country)
			filter = Database.Columns.Location.CountryID & "=" & _country.CountryID.ToString
		End If
		RefreshInternal()
    End Sub

	Private Sub RefreshInternal()
		If filter.Length > 0 Then filter = "Deleted=0 AND " & filter
		RefreshView()
	End Sub

	Public Overrides Sub Reload(ByVal entityKey As String)
		Me.filter = entityKey
		RefreshInternal()
	End Sub

	Public Overrides Sub Check()

	End Sub
	Public Overrides Sub UnCheck()

	End Sub


	Public Overrides Sub Refresh()
		Try
			Dim facadeLocation As New Database.LocationFacade
			Dim locationTable As Schema.LocationTable
			Dim filterText As String = "Deleted=0"
			If filter.Length > 0 Then filterText = filter
			' The ordering comes after the whole condition, so the facade receives WHERE text that
			' ends in ORDER BY name.
			filterText += " ORDER BY " & Database.Columns.Location.Name
			locationTable = facadeLocation.GetLocationTableWhere(filterText)
			LocationList.DataBind(locationTable)
		Catch ex As Exception
			MessageBox.Show(ex.Message)
		End Try
	End Sub

    Private Sub InitEventsHandler()
        AddHandler LocationList.SelectionChanged, AddressOf LocationList_SelectionChanged
        AddHandler LocationList.DoubleClick, AddressOf cmiOpen_Click
        AddHandler cmiNew.Click, AddressOf cmiNew_Click
        AddHandler cmiDelete.Click, AddressOf cmiDelete_Click
        AddHandler cmiSelectAll.Click, AddressOf cmiSelectAll_Click
        AddHandler cmiPrint.Click, AddressOf cmiPrint_Click
        AddHandler cmiOpen.Click, AddressOf cmiOpen_Click
    End Sub

    Private Sub LocationList_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub cmiNew_Click(ByVal sender As Object, ByVal e As System.EventArgs)
		CreateNew()
    End Sub

    Private Sub cmiDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs)
		Delete()
    End Sub

    Public Overrides Sub Delete()
		Try
			' Each selected row's Tag holds its LocationRow. A failing delete shows its message
			' and the loop goes on to the next row, and the grid is refilled once at the end.
			If LocationList.SelectedRows.Count <= 0 Then Exit Sub

			Dim facade As New Database.LocationFacade()

			Dim selRow As DataGridViewRow
			Dim selLocRow As Schema.LocationRow
			Dim intCount As Integer
			selRow = Nothing
			For intCount = 0 To LocationList.SelectedRows.Count - 1
				Try
					selRow = LocationList.SelectedRows(intCount)
					selLocRow = LocationList.SelectedRows(intCount).Tag
					facade.DeleteLocation(selLocRow.LocationID)
				Catch ex As Exception
					MessageBox.Show(ex.Message)

				End Try
			Next
			RefreshView()
		Catch ex As Exception

		End Try
	End Sub

    Private Sub cmiSelectAll_Click(ByVal sender As Object, ByVal e As System.EventArgs)
		SelectAll()
    End Sub

    Public Overrides Sub SelectAll()
		LocationList.SelectAll()
	End Sub

    Private Sub cmiPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
			' Printing from the menu needs a selected row; any exception from it is swallowed
			' here.
			If LocationList.SelectedRows.Count <= 0 Then Exit Sub
			Print()
		Catch
		End Try
    End Sub

    Private Sub cmiOpen_Click(ByVal sender As Object, ByVal e As System.EventArgs)
		Open()
    End Sub

	Public Overrides Sub CreateNew()
		Try
			Dim newLocation As New Common.Business.Location
			If Not _company Is Nothing Then newLocation.CompanyID = _company.CompanyID
			If Not _country Is Nothing Then newLocation.CountryID = _country.CountryID
			Dim o As New LocationForm(newLocation)
			o.ShowDialog()
			o.Dispose()
			RefreshView()
		Catch
		End Try
	End Sub

	Public Overrides Sub Open()
		Try
			If LocationList.SelectedRows.Count <= 0 Then Exit Sub

			' Captured before Refresh rebinds the grid; a renamed location is then found again by
			' its ID, so it stays selected.
			Me.selectedItem = LocationList.SelectedRows(0).Index

			Dim selLocRow As Schema.LocationRow = CType(LocationList.SelectedRows(0).Tag, Schema.LocationRow)

			Dim frmLocation As New LocationForm(New Common.Business.Location(selLocRow))
			frmLocation.ShowDialog()
			frmLocation.Dispose()

			Refresh()
			For Each objRow As DataGridViewRow In LocationList.Rows
				If CType(objRow.Tag, Schema.LocationRow).LocationID = selLocRow.LocationID Then Me.selectedItem = objRow.Index
			Next

			With LocationList
				' The rebind leaves the first row selected, so it is cleared before the edited row
				' is selected and made current. If the ID is no longer listed, the index from
				' before the dialog is reused.
				.Rows(0).Selected = False
				.Rows(selectedItem).Selected = True
				.CurrentCell = .Rows(selectedItem).Cells(0)
			End With
		Catch ex As Exception

		End Try
	End Sub

	Public Overrides Sub Print()
		Try
			LocationList.Print()
		Catch ex As Exception
			MessageBox.Show(ex.Message)

		End Try
	End Sub

#End Region

	''' <summary>
	''' Parameterless signature that lets LoadGrid post RefreshView through BeginInvoke.
	''' </summary>
	Public Delegate Sub RefreshCallback()
End Class
