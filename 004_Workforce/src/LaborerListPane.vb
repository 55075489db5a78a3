' Shows laborer records in a grid and lets the user create, open, delete, select all and print
' them from a context menu or by double-click. Each of these paths ends in Refresh. Refresh builds
' a condition from the stored filter, sorts it by name, queries the laborer facade and rebinds the
' grid. Loading the pane queues that refresh with BeginInvoke, while Reload and Databind run it at
' once. Open and CreateNew show a modal LaborerForm and refresh after it closes, and Open then
' reselects a row.
Option Explicit On
Option Strict Off

Partial Friend NotInheritable Class LaborerListPane
    Inherits Framework.Gui.BaseListPane

    ''' <summary>
    ''' Grid index of the row that Open selects after its refresh; only Open sets and reads it.
    ''' </summary>
    Private m_currentRow As Integer = 0
    ''' <summary>
    ''' Condition set by Reload; while it is empty, Refresh selects every laborer.
    ''' </summary>
    Private m_filter As String = String.Empty

    ''' <summary>
    ''' Parameterless delegate type that lets BeginInvoke call DoRefresh.
    ''' </summary>
    Public Delegate Sub RefreshCallback()

    ''' <summary>
    ''' Initializes a new instance of the <see cref="LaborerListPane" /> class.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        InitializeComponent()
        AddHandler Me.Load, AddressOf LaborerList_Load

    End Sub



    Private Sub LaborerList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ReloadGrid()

    End Sub


    ''' <summary>
    ''' Handles the Load event of the LaborerList control.
    ''' </summary>
    Public Sub ReloadGrid()

        Me.Cursor = Cursors.WaitCursor


        ' BeginInvoke queues the query on the UI message loop, so the grid fills after Load
        ' returns and the cursor is reset after that.
        Me.BeginInvoke(New RefreshCallback(AddressOf DoRefresh))

        setupHandlers()
    End Sub

    ''' <summary>
    ''' Runs either from the queued callback or directly, and puts back the cursor that ReloadGrid
    ''' set to wait.
    ''' </summary>
    Private Sub DoRefresh()

        Refresh()
        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' args is ignored; the grid is queried again with the current filter.
    ''' </summary>
    Public Overrides Sub Databind(ByVal args As Object)
        databind_local()

    End Sub

    Private Sub databind_local()

        DoRefresh()

    End Sub

    Public Overrides Sub Reload(ByVal filter As String)

        ' The ID condition is put in front of the filter, so a filter must be empty or
        ' start with a connector such as " AND ...".
        m_filter = Database.Tables.Laborer.Alias & Database.Columns.Laborer.LaborerID & ">0" & filter
        databind_local()

    End Sub

    Public Overrides Sub Check()

    End Sub

    Public Overrides Sub UnCheck()
    End Sub


    Public Overrides Sub Refresh()

        ' If anything fails, the grid keeps its previous contents and the message is shown.
        Try
            Dim laborers As Schema.LaborerTable
            Dim lf As New Database.LaborerFacade
            ' 1=1 matches every row, so an empty filter still gives a valid condition ahead of
            ' ORDER BY.
            Dim sql As String = "1=1"

            If m_filter.Length > 0 Then
                sql = m_filter
            End If

            ' For example, after Reload(" AND x") the text becomes the alias-prefixed LaborerID>0
            ' AND x, followed by ORDER BY and the name column.
            sql = sql & " ORDER BY " & Database.Columns.Laborer.Name
            laborers = lf.GetLaborerTableWhere(sql)
            LaborerList.DataBind(laborers)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub
    Private Sub setupHandlers()
        AddHandler LaborerList.SelectionChanged, AddressOf LaborerList_SelectionChanged
        AddHandler LaborerList.DoubleClick, AddressOf LaborerList_Open

        AddHandler cmiNew.Click, AddressOf LaborerList_New
        AddHandler cmiDelete.Click, AddressOf LaborerList_Delete
        AddHandler cmiSelectAll.Click, AddressOf LaborerList_SelectAll
        AddHandler cmiPrint.Click, AddressOf LaborerList_Print
        AddHandler cmiOpen.Click, AddressOf LaborerList_Open


    End Sub
    Private Sub LaborerList_SelectionChanged(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    Private Sub LaborerList_New(ByVal sender As Object, ByVal e As System.EventArgs)
        CreateNew()
    End Sub
    Private Sub LaborerList_Delete(ByVal sender As Object, ByVal e As System.EventArgs)
        Delete()

    End Sub

    Public Overrides Sub Delete()

        Try
            If LaborerList.SelectedRows.Count <= 0 Then
                Exit Sub
            End If

            Dim lf As New Database.LaborerFacade
            Dim i As Integer
            Dim theRow As DataGridViewRow = Nothing
            ' Each deletion has its own Try, so a row that fails shows its message and the loop
            ' goes on with the remaining rows; the grid is refreshed once at the end.
            For i = 0 To LaborerList.SelectedRows.Count - 1
                Try
                    theRow = LaborerList.SelectedRows(i)
                    ' The row's Tag is cast to the LaborerRow that supplies the ID to delete.
                    Dim theLaborer As Schema.LaborerRow = CType(LaborerList.SelectedRows(i).Tag, Schema.LaborerRow)
                    lf.DeleteLaborer(theLaborer.LaborerID)
                Catch ex As Exception
                    MessageBox.Show(ex.Message)

                End Try
            Next i
            Refresh()
        Catch ex As Exception
        End Try

    End Sub
    Private Sub LaborerList_SelectAll(ByVal sender As Object, ByVal e As System.EventArgs)
        SelectAll()

    End Sub

    Public Overrides Sub SelectAll()
        LaborerList.SelectAll()

    End Sub

    Private Sub LaborerList_Print(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            ' Printing is skipped when no row is selected.
            If LaborerList.SelectedRows.Count <= 0 Then
                Exit Sub
            End If

            Print()
        Catch ex As Exception
        End Try

    End Sub

    Private Sub LaborerList_Open(ByVal sender As Object, ByVal e As System.EventArgs)
        Open()
    End Sub

    ''' <summary>
    ''' Creates the new.
    ''' </summary>
    Public Overrides Sub CreateNew()
        Try
            ' A new business object is edited in the modal form, and the grid is queried again
            ' after the form closes so that a saved laborer shows up.
            Dim t As New Common.Business.Laborer
            Dim f As New LaborerForm(t)
            f.ShowDialog()
            f.Dispose()
            Refresh()
        Catch ex As Exception
        End Try
    End Sub

    Public Overrides Sub Open()
        Dim f As LaborerForm

        Try
            If LaborerList.SelectedRows.Count <= 0 Then
                Exit Sub
            End If
            ' The index is kept because Refresh rebinds the grid. The same laborer is reselected
            ' afterwards by its ID, or this position when it is gone.
            m_currentRow = LaborerList.SelectedRows(0).Index

            Dim theRow As Schema.LaborerRow = CType(LaborerList.SelectedRows(0).Tag, Schema.LaborerRow)

            f = New LaborerForm(New Common.Business.Laborer(theRow))
            f.ShowDialog()
            f.Dispose()
            Refresh()
            ' If the laborer's ID is still in the grid, its new index replaces the saved position.
            For Each objRow As DataGridViewRow In LaborerList.Rows
                If CType(objRow.Tag, Schema.LaborerRow).LaborerID = theRow.LaborerID Then m_currentRow = objRow.Index
            Next

            With LaborerList
                ' Row 0 is deselected before the target row is selected and made current; an index
                ' past the last row throws, and the outer Catch ends the method without a message.
                .Rows(0).Selected = False
                .Rows(m_currentRow).Selected = True
                .CurrentCell = .Rows(m_currentRow).Cells(0)
            End With


        Catch ex As Exception
        End Try
    End Sub

    Public Overrides Sub Print()
        Try
            ' Failures while printing are shown to the user as a message.
            LaborerList.Print()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

End Class
