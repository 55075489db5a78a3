' Lists active companies in a grid and lets the user create, open, delete, select all and print
' them. The list can be narrowed to one City, County or District passed to Databind. Databind and
' Reload keep a SQL-style filter in m_where and add an InActive test in front of it. Refresh then
' adds an ordering by legal name and rebinds the grid through CompanyFacade. On load, the pane
' queues a refresh with BeginInvoke and wires the menu and grid handlers. CreateNew and Open show
' CompanyForm modally and reload the list after it closes.
#Region " Imports "

Imports Framework
Imports Framework.Gui
Imports Common
Imports Common.BindingUtility

#End Region

''' <SUMMARY>
''' List pane for Company base entity
''' </SUMMARY>
Partial Friend NotInheritable Class CompanyListPane
 Inherits Framework.Gui.BaseListPane

#Region " Class Member Declarations "

	Public Delegate Sub RefreshCallback()
	''' <summary>
	''' Grid row index that Open reselects after reloading the list.
	''' </summary>
	Dim m_hilite As System.Int32 = 0
	''' <summary>
	''' Set only by Databind and never cleared, so after binding a City and then a County, CreateNew
	''' copies both IDs.
	''' </summary>
	Private m_city As Common.Business.City
	Private m_county As Common.Business.County
	Private m_district As Common.Business.District
	''' <summary>
	''' Where clause without ORDER BY; when it is empty, Refresh uses 1 = 1 instead.
	''' </summary>
	Private m_where As string = string.Empty


#End Region

	Public Sub New()

		 MyBase.New

		 InitializeComponent()

		 ' Load is handled rather than overridden; OnLoad starts the first refresh.
		 AddHandler Me.Load, AddressOf OnLoad

	End Sub

#Region " Event Handlers "

	Private sub OnLoad(byval sender as object, byval e as EventArgs)
		RefreshAsync()
	End sub

#End Region

#Region " Method Handlers "

	Public sub RefreshAsync()
        me.Cursor = Cursors.WaitCursor
        ' BeginInvoke runs the reload after Load returns, and the wait cursor is reset once the
        ' data arrives.
        BeginInvoke(new RefreshCallback(AddressOf RefreshPaneOnLoad))
		' AddHandler adds another subscription on each call; the single call from OnLoad gives one
		' handler per event.
		BindControlHandlers()
	End sub

    Private Sub RefreshPaneOnLoad()
        Me.Refresh()
        me.Cursor = Cursors.Default
    End Sub

	''' <summary>
	''' Any other parameter type keeps the current m_where. Example: a City with CityID 7 sets
	''' m_where to the CityID column &amp; " = 7" before Reload adds the InActive test.
	''' </summary>
	Public Overrides Sub Databind(ByVal param As Object)
		If TypeOf param Is Common.Business.City Then
			m_city = CType(param, Common.Business.City)
			m_where = Database.Columns.Company.CityID & " = " & m_city.CityID.ToString()
		End If
		If TypeOf param Is Common.Business.County Then
			m_county = CType(param, Common.Business.County)
			m_where = Database.Columns.Company.CountyID & " = " & m_county.CountyID.ToString()
		End If
		If TypeOf param Is Common.Business.District Then
			m_district = CType(param, Common.Business.District)
			m_where = Database.Columns.Company.DistrictID & " = " & m_district.DistrictID.ToString()
		End If
        Reload()
	End Sub

    ''' <summary>
    ''' IsNull treats a NULL InActive as 0, so only rows with InActive 0 or NULL are listed.
    ''' Example: "CityID = 7" becomes " IsNull(InActive, 0) = 0 AND CityID = 7".
    ''' </summary>
    Private Overloads Sub Reload()
        If m_where.Length > 0 Then
            m_where = " IsNull(" & Database.Columns.Company.InActive & ", 0) = 0 AND " & m_where
        Else
            m_where = " IsNull(" & Database.Columns.Company.InActive & ", 0) = 0"
        End If
        RefreshPaneOnLoad()
    End Sub

	''' <summary>
	''' Replaces the whole filter with the caller's clause, then applies the InActive prefix.
	''' </summary>
	Public Overrides Sub Reload(where As String )
		m_where = where
        Reload()
	End Sub

    Public Overrides sub Check()
        'no check in company module
    End sub

    Public Overrides sub UnCheck()
        'no uncheck in company module
    End sub


	''' <summary>
	''' If the query throws, its message is shown and DataBind is skipped, so the grid keeps its old
	''' rows.
	''' </summary>
	Public overrides sub Refresh()
		Try
			Dim companies As Schema.CompanyTable
			Dim facade As New Database.CompanyFacade
            Dim where As String = "1 = 1"
            If m_where.Length > 0 Then where = m_where
			where += " ORDER BY " & Database.Columns.Company.LegalName
            companies = facade.GetCompanyTableWhere(where)
            Me.CompanyList.DataBind(companies)
		Catch ex As Exception
            MessageBox.Show(ex.Message)

		End Try
	End sub

	Private Sub BindControlHandlers()

  AddHandler CompanyList.SelectionChanged, AddressOf SelectionChangedHandler
  AddHandler CompanyList.DoubleClick, AddressOf cmiOpen_Click
  AddHandler cmiNew.Click, AddressOf cmiNew_Click
  AddHandler cmiDelete.Click, AddressOf cmiDelete_Click
  AddHandler cmiSelectAll.Click, AddressOf cmiSelectAll_Click
  AddHandler cmiPrint.Click, AddressOf cmiPrint_Click
  AddHandler cmiOpen.Click, AddressOf cmiOpen_Click

	End Sub

    Private Sub SelectionChangedHandler(ByVal sender as Object, ByVal e as EventArgs)

    End Sub

    Private Sub cmiNew_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        CreateNew()
    End sub

    Private sub cmiDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Delete()
    End Sub

    ''' <summary>
    ''' Each row's Tag holds its Schema.CompanyRow, which gives the ID to delete. A failure on one
    ''' row shows its message and the loop moves on, then the list is reloaded once.
    ''' </summary>
    Public Overrides Sub Delete()
        Try
            If Me.CompanyList.SelectedRows.Count <= 0 Then Exit Sub
            Dim fac As New Database.CompanyFacade
            Dim i As Integer
            Dim row As System.Windows.Forms.DataGridViewRow = Nothing
            For i = 0 To Me.CompanyList.SelectedRows.Count - 1
                Try
                    row = Me.CompanyList.SelectedRows(i)
                    Dim CompanyRow As Schema.CompanyRow = _
                              CType(Me.CompanyList.SelectedRows(i).Tag, _
                              Schema.CompanyRow)

                    fac.DeleteCompany(CompanyRow.CompanyID)
                Catch ex As Exception
                    MessageBox.Show(ex.Message)

                End Try
            Next
            Refresh()
        Catch ex As Exception

        End Try
    End sub

    Private sub cmiSelectAll_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        SelectAll()
    End Sub

    Public Overrides Sub SelectAll()
        CompanyList.SelectAll()
    End Sub

    ''' <summary>
    ''' Prints only when at least one row is selected; Print itself has no such check.
    ''' </summary>
    Private sub cmiPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            If Me.CompanyList.SelectedRows.Count <= 0 Then Exit Sub
            Print()
        Catch ex As Exception

        End Try
    End sub

    Private sub cmiOpen_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Open()
    End sub

    ''' <summary>
    ''' Pre-fills the new company with the ID of each parent passed to Databind so far. The list
    ''' reloads after the dialog closes, whatever its result.
    ''' </summary>
    Public Overrides Sub CreateNew()
        Try
            Dim CompanyEntity As New Common.Business.Company
            If Not m_city Is Nothing Then
                CompanyEntity.CityID = m_city.CityID
            End If
            If Not m_county Is Nothing Then
                CompanyEntity.CountyID = m_county.CountyID
            End If
            If Not m_district Is Nothing Then
                CompanyEntity.DistrictID = m_district.DistrictID
            End If
            Dim ws As New CompanyForm(CompanyEntity)
            ws.ShowDialog()
            ws.Dispose()
            Refresh()
        Catch ex As Exception

        End Try
    End Sub

    Public Overrides Sub Open()
        Try
            If Me.CompanyList.SelectedRows.Count <= 0 Then Exit Sub
            ' The position is kept, then the company is found again by ID; if it is gone and the
            ' reloaded list is shorter, selecting it throws and the Catch swallows it.
            m_hilite = CompanyList.SelectedRows(0).Index
            Dim CompanyRow As Schema.CompanyRow = _
                    CType(Me.CompanyList.SelectedRows(0).Tag, _
                    Schema.CompanyRow)

            Dim ws As New CompanyForm(New Common.Business.Company(CompanyRow))
            ws.ShowDialog()
            ws.Dispose()
            Refresh()
            ' Looks for the edited company by CompanyID in the reloaded rows; if it is not found,
            ' m_hilite keeps the old position.
            For Each objRow As DataGridViewRow In Me.CompanyList.Rows
                If CType(objRow.Tag, Schema.CompanyRow).CompanyID = CompanyRow.CompanyID Then m_hilite = objRow.Index
            Next
            With CompanyList
              ' Clears the selection on row 0 before selecting the kept row and making its first
              ' cell current. An empty list throws here, and the Catch ends Open.
              .Rows(0).Selected = False
              .Rows(m_hilite).Selected = True
              .CurrentCell = .Rows(m_hilite).Cells(0)
            End With

        Catch ex As Exception

        End Try
    End sub

	''' <summary>
	''' Delegates to the grid's own Print and reports any error in a message box.
	''' </summary>
	Public Overrides Sub Print()
		Try
            CompanyList.Print()
		Catch ex As Exception
            MessageBox.Show(ex.Message)

		End Try
	End Sub


#End Region

End Class
