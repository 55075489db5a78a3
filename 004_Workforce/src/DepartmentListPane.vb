' Shows departments in a grid, optionally limited to one location, and lets users create, open,
' delete, select all and print them from menu items. On Load, LoadDepartments posts DoRefresh
' through BeginInvoke and attaches the grid and menu handlers. Every fetch goes through Refresh,
' which reads the filter string set by Databind or Reload and rebinds the grid sorted by name.
' Dialogs and deletions call Refresh afterwards so the grid matches the database.
Imports System.Drawing
Imports System.Linq
Imports System.Windows.Forms
Imports Common.Business
Imports Database
Imports Schema
Imports Database.Utility
Imports Framework
Imports Framework.Gui



Friend NotInheritable Class DepartmentListPane
    Inherits BaseListPane

#Region "Class Member Declarations"
    ''' <summary>
    ''' Grid row index of the department last opened, used to reselect it after the grid is rebuilt.
    ''' </summary>
    Private mintCurrentIndex As Integer = 0
    ''' <summary>
    ''' Set only by Databind; CreateNew copies its LocationID into new departments, and it stays
    ''' Nothing until a Location is bound.
    ''' </summary>
    Private mobjLocation As Common.Business.Location
    ''' <summary>
    ''' Body of the SQL WHERE clause used by Refresh; an empty string means all departments.
    ''' </summary>
    Private strCriteria As String = String.Empty
#End Region

#Region "Class Property Declarations"

#End Region

#Region "Class Method Declarations"
    Public Sub New()

        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        AddHandler Me.Load, AddressOf DepartmentListPane_Load
    End Sub
    Private Sub DepartmentListPane_Load(ByVal sender As Object, ByVal e As System.EventArgs)
        LoadDepartments()
    End Sub



    Public Sub LoadDepartments()

        Me.Cursor = Cursors.WaitCursor

        ' BeginInvoke defers the grid fill until the message loop runs, after Load returns. DoRefresh
        ' resets the wait cursor once the data is fetched.
        Me.BeginInvoke(New RefreshCallback(AddressOf Me.DoRefresh))
        WireEvents()
    End Sub

    ''' <summary>
    ''' Parameterless to match RefreshCallback, so it can be posted with BeginInvoke.
    ''' </summary>
    Private Sub DoRefresh()
        Refresh()
        Me.Cursor = Cursors.Default
    End Sub


    ''' <summary>
    ''' A Location with LocationID 7 gives criteria of the LocationID column name followed by " =
    ''' 7". Any other argument leaves the previous criteria and location unchanged but still
    ''' refreshes.
    ''' </summary>
    Public Overrides Sub Databind(ByVal objLocation As Object)
        If TypeOf objLocation Is Common.Business.Location Then
            mobjLocation = CType(objLocation, Common.Business.Location)
            strCriteria = Columns.Department.LocationID & " = " & mobjLocation.LocationID.ToString()
        End If
        Refresh()
    End Sub

    ''' <summary>
    ''' Replaces the whole filter, including any location filter; an empty string shows every
    ''' department. mobjLocation is not cleared, so CreateNew still presets the last bound location.
    ''' </summary>
    Public Overrides Sub Reload(ByVal criteria As String)
        strCriteria = criteria
        Refresh()
    End Sub

    ''' <summary>
    ''' Check and UnCheck have no effect in this pane.
    ''' </summary>
    Public Overrides Sub Check()
    End Sub

    Public Overrides Sub UnCheck()
    End Sub

    Public Overrides Sub Refresh()
        Try
            Dim facade As New DepartmentFacade()
            ' "1 = 1" keeps the clause valid when there is no criteria, because ORDER BY is always
            ' appended.
            Dim sqlWhere As String = "1 = 1"
            If strCriteria.Length > 0 Then
                sqlWhere = strCriteria
            End If

            ' With no criteria the text passed is "1 = 1 ORDER BY " followed by the Name column.
            Dim dcitems As DepartmentTable = facade.GetDepartmentTableWhere(sqlWhere & " ORDER BY " & Columns.Department.Name)
            DepartmentList.DataBind(dcitems)
        Catch ex As Exception
            ' Errors are shown, not thrown, and the grid keeps its previous contents.
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub WireEvents()
        AddHandler DepartmentList.SelectionChanged, AddressOf DepartmentList_SelectionChanged
        AddHandler DepartmentList.DoubleClick, AddressOf cmiOpen_Click
        AddHandler cmiNew.Click, AddressOf cmiNew_Click
        AddHandler cmiDelete.Click, AddressOf cmiDelete_Click
        AddHandler cmiSelectAll.Click, AddressOf cmiSelectAll_Click
        AddHandler cmiPrint.Click, AddressOf cmiPrint_Click
        AddHandler cmiOpen.Click, AddressOf cmiOpen_Click
    End Sub

    Private Sub DepartmentList_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub cmiNew_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        CreateNew()

    End Sub

    Private Sub cmiDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Delete()
    End Sub
    Public Overrides Sub Delete()
        Try
            Dim i As Integer = 0
            ' With no selection, nothing is deleted and the grid is not refreshed.
            If DepartmentList.SelectedRows.Count <= 0 Then
                Return
            End If
            Dim dcfacade As New DepartmentFacade()
            Dim targetRow As DataGridViewRow = Nothing
            ' An error on one row is shown and the remaining selected departments are still
            ' deleted. The grid is refreshed once after the loop.
            For i = 0 To DepartmentList.SelectedRows.Count - 1
                Try
                    targetRow = DepartmentList.SelectedRows(i)

                    ' Each selected row's Tag must hold a DepartmentRow; any other value throws
                    ' and is reported by the inner Catch.
                    Dim dcitem As DepartmentRow = CType(DepartmentList.SelectedRows(i).Tag, DepartmentRow)

                    dcfacade.DeleteDepartment(dcitem.DepartmentID)

                Catch ex As Exception
                    MessageBox.Show(ex.Message)
                End Try
            Next
            Refresh()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub cmiSelectAll_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        SelectAll()
    End Sub

    Public Overrides Sub SelectAll()
        DepartmentList.SelectAll()
    End Sub

    Private Sub cmiPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            ' The menu item prints only when a row is selected; calling Print directly does not
            ' check this.
            If DepartmentList.SelectedRows.Count <= 0 Then
                Return
            End If
            Print()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub cmiOpen_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Open()
    End Sub

    Public Overrides Sub CreateNew()
        Try
            Dim objChild As New Common.Business.Department
            ' Without a bound location, the new department keeps its default LocationID.
            If Me.mobjLocation IsNot Nothing Then
                objChild.LocationID = Me.mobjLocation.LocationID
            End If
            ' The dialog result is not checked, so the grid refreshes whether the user saved or
            ' cancelled.
            Dim frm As New DepartmentForm(objChild)
            frm.ShowDialog()
            frm.Dispose()
            Refresh()
        Catch ex As Exception
        End Try
    End Sub

    Public Overrides Sub Open()
        Try
            If DepartmentList.SelectedRows.Count <= 0 Then
                Return
            End If
            ' The row is found again by ID after Refresh, because Refresh re-sorts by name and the
            ' same index may hold a different department afterwards.
            mintCurrentIndex = DepartmentList.SelectedRows(0).Index
            Dim dcitem As DepartmentRow = CType(DepartmentList.SelectedRows(0).Tag, DepartmentRow)
            ' The form edits a new Department built from the row data, not the grid row itself.
            Dim frm As New DepartmentForm(New Common.Business.Department(dcitem))
            frm.ShowDialog()
            frm.Dispose()
            Refresh()
            ' If no row has the same ID after refreshing, the index saved before the dialog is
            ' used.
            For Each objRow As DataGridViewRow In DepartmentList.Rows
                If CType(objRow.Tag, DepartmentRow).DepartmentID = dcitem.DepartmentID Then mintCurrentIndex = objRow.Index
            Next
            With DepartmentList
                .Rows(0).Selected = False
                ' An index past the last row throws here and is caught below, leaving the
                ' selection as it is.
                .Rows(mintCurrentIndex).Selected = True
                .CurrentCell = .Rows(mintCurrentIndex).Cells(0)
            End With

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Printing is handed to the grid's own Print; failures are shown in a message box.
    ''' </summary>
    Public Overrides Sub Print()
        Try
            DepartmentList.Print()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' Parameterless delegate used to post DoRefresh through BeginInvoke.
    ''' </summary>
    Public Delegate Sub RefreshCallback()

End Class
