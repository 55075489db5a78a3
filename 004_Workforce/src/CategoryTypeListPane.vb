' Shows category types in a grid pane and lets the user create, open, delete, select all and print
' them. Loading the pane calls RefreshWithCursor, which queues the reload and wires the menu and
' grid handlers. Refresh builds a where clause from the filter saved by Reload, fetches rows
' through the facade and binds them to the grid. Create, open and delete each go through the
' facade or an edit dialog, then call Refresh so the grid matches the database.
Imports Framework
Imports Framework.Data

Partial Friend NotInheritable Class CategoryTypeListPane
    Inherits Framework.Gui.BaseListPane

    ''' <summary>
    ''' Grid index of the row last opened, used by Open to restore the selection after the grid is
    ''' rebound.
    ''' </summary>
    Private mLastSelectedRow As Integer = 0

    ''' <summary>
    ''' Filter saved by Reload and reused by every later Refresh; empty means Refresh falls back to
    ''' "1=1", which matches all rows.
    ''' </summary>
    Private tmpReload As String = String.Empty

    Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        AddHandler Me.Load, AddressOf CategoryTypeList_Load
    End Sub

    Private Sub CategoryTypeList_Load(ByVal sender As Object, ByVal e As System.EventArgs)
        Call RefreshWithCursor()
    End Sub

    Public Sub RefreshWithCursor()
        Me.Cursor = Cursors.WaitCursor
        ' BeginInvoke posts ReloadList to the message queue, so the query runs after Load returns
        ' while the wait cursor is showing; ReloadList then restores the default cursor.
        BeginInvoke(New RefreshCallback(AddressOf ReloadList))
        WireEvents()
    End Sub

    Public Delegate Sub RefreshCallback()
    Private Sub ReloadList()

        Refresh()
        Me.Cursor = Cursors.Default
    End Sub

    Public Overrides Sub Databind(ByVal dataSourceID As Object)
        LoadDataSource()

    End Sub

    Private Sub LoadDataSource()
        ReloadList()
    End Sub

    Public Overrides Sub Reload(ByVal tmpWhere As String)
        ' The caller's text is appended after "1=1 ", so it must begin with a connective:
        ' Reload("and X=1") stores "1=1 and X=1".
        tmpReload = "1=1 " & tmpWhere
        LoadDataSource()
    End Sub

    Public Overrides Sub Check()

    End Sub

    Public Overrides Sub UnCheck()

    End Sub

    Public Overrides Sub Refresh()
        Try


            Dim cats As New Database.CategoryTypeFacade
            Dim sWhere As String = "1=1"
            If tmpReload.Length > 0 Then
                sWhere = tmpReload
            End If
            ' With no filter the clause becomes "1=1 order by " plus the name column, so rows
            ' always come back sorted by name.
            sWhere = sWhere & " order by " & Database.Columns.CategoryType.Name
            Dim srcTable As Schema.CategoryTypeTable = cats.GetCategoryTypeTableWhere(sWhere)
            CategoryTypeList.DataBind(srcTable)
        Catch ex As Exception
            ' On failure the message is shown and the grid keeps its previous rows.
            MessageBox.Show(ex.Message)

        End Try

    End Sub

    Private Sub WireEvents()
        AddHandler CategoryTypeList.SelectionChanged, New EventHandler(AddressOf CategoryTypeList_SelectedIndexChanged)
        AddHandler CategoryTypeList.DoubleClick, New EventHandler(AddressOf cmiOpen_Click)

        AddHandler cmiNew.Click, AddressOf cmiNew_Click
        AddHandler cmiDelete.Click, AddressOf cmiDelete_Click
        AddHandler cmiSelectAll.Click, AddressOf cmiSelectAll_Click
        AddHandler cmiPrint.Click, AddressOf cmiPrint_Click
        AddHandler cmiOpen.Click, AddressOf cmiOpen_Click
    End Sub

    Private Sub CategoryTypeList_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub cmiNew_Click(ByVal sender As Object, ByVal e As EventArgs)
        CreateNew()
    End Sub

    Private Sub cmiDelete_Click(ByVal sender As Object, ByVal e As EventArgs)
        Delete()
    End Sub

    Public Overrides Sub Delete()
        Try
            If CategoryTypeList.SelectedRows.Count > 0 Then

                Dim facade As New Database.CategoryTypeFacade
                Dim idx As Integer
                Dim row As DataGridViewRow = Nothing
                ' Each selected row's data row is read from its Tag and deleted on its own; a
                ' failure on one row is ignored and the loop goes on, then the grid is refreshed
                ' once.
                For idx = 0 To CategoryTypeList.SelectedRows.Count - 1
                    Try
                        row = CategoryTypeList.SelectedRows.Item(idx)
                        Dim tmp As Schema.CategoryTypeRow = CategoryTypeList.SelectedRows.Item(idx).Tag
                        facade.DeleteCategoryType(tmp.CategoryTypeID)
                    Catch ex As Exception

                    End Try
                Next
                Refresh()
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub cmiSelectAll_Click(ByVal sender As Object, ByVal e As EventArgs)
        SelectAll()
    End Sub

    Public Overrides Sub SelectAll()
        CategoryTypeList.SelectAll()
    End Sub

    Private Sub cmiPrint_Click(ByVal sender As Object, ByVal e As EventArgs)
        Try
            ' Printing is skipped when no row is selected.
            If CategoryTypeList.SelectedRows.Count > 0 Then
                Print()
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub cmiOpen_Click(ByVal sender As Object, ByVal e As EventArgs)
        Open()
    End Sub

    Public Overrides Sub CreateNew()
        Try
            Dim newCategoryType As New Common.Business.CategoryType
            ' The dialog edits a new, empty category type; the grid is refreshed after it closes
            ' whatever the user did.
            Dim mCategoryType As New CategoryTypeForm(newCategoryType)
            mCategoryType.ShowDialog()
            mCategoryType.Dispose()
            Refresh()
        Catch ex As Exception

        End Try
    End Sub

    Public Overrides Sub Open()
        Try
            If CategoryTypeList.SelectedRows.Count > 0 Then
                ' Only the first selected row is opened.
                mLastSelectedRow = CategoryTypeList.SelectedRows.Item(0).Index
                Dim mCategoryTypeRow As Schema.CategoryTypeRow = CategoryTypeList.SelectedRows.Item(0).Tag
                Dim mCategoryType As New CategoryTypeForm(New Common.Business.CategoryType(mCategoryTypeRow))
                mCategoryType.ShowDialog()
                mCategoryType.Dispose()
                Refresh()
                ' After Refresh the rows are re-sorted by name, so the edited row is found again
                ' by ID; if it is gone, the old index is kept.
                For Each objRow As DataGridViewRow In CategoryTypeList.Rows
                    If CType(objRow.Tag, Schema.CategoryTypeRow).CategoryTypeID = mCategoryTypeRow.CategoryTypeID Then mLastSelectedRow = objRow.Index
                Next

                With CategoryTypeList
                    ' Row 0 is deselected and the remembered row is selected and made current.
                    .Rows(0).Selected = False
                    .Rows(mLastSelectedRow).Selected = True
                    .CurrentCell = .Rows(mLastSelectedRow).Cells(0)
                End With
            End If
        Catch ex As Exception

        End Try
    End Sub

    Public Overrides Sub Print()
        Try
            CategoryTypeList.Print()
        Catch ex As Exception
            MessageBox.Show(ex.Message)

        End Try
    End Sub

End Class
