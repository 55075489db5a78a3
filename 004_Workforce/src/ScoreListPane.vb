' Lists score records in a grid filtered by the category or review the pane is bound to, and lets
' the user create, open, delete, select all and print them. Databind and Reload set the shared
' filter text in _where. Every reload goes through Refresh, which queries the score facade with
' that filter, sorts by score ID and binds the result to the grid. CreateNew and Open show a modal
' ScoreView and then query again so the edits appear. Grid and menu events are wired in
' HookEvents, which RefreshAsync calls when the Load event fires.
Imports Framework.Gui

Friend NotInheritable Class ScoreListPane
    Inherits BaseListPane

#Region "Private Variables"
    ''' <summary>
    ''' Grid index of the row last opened, kept so the same row can be selected again after the list
    ''' is queried anew.
    ''' </summary>
    Private selectedRowIndex As Integer = 0
    Private _category As Common.Business.Category
    Private _review As Common.Business.Review
    ''' <summary>
    ''' Filter condition that Refresh uses, where empty means no filter; Databind and Reload
    ''' overwrite it.
    ''' </summary>
    Private _where As String = String.Empty
#End Region

#Region "New"

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
        'Add any initialization after the InitializeComponent() call
        AddHandler Me.Load, AddressOf frmScoreList_Load

    End Sub

#End Region


#Region "Reload"
    Private Sub frmScoreList_Load(ByVal sender As Object, ByVal e As System.EventArgs)
        RefreshAsync()
    End Sub
    ''' <summary>
    ''' Shows a wait cursor that stays until the queued LoadList runs.
    ''' </summary>
    Public Sub RefreshAsync()

        Me.Cursor = Cursors.WaitCursor
        ' BeginInvoke queues LoadList on the message loop, so the query runs after Load returns
        ' and the cursor is reset after it.
        Me.BeginInvoke(New RefreshCallback(AddressOf LoadList))
        HookEvents()

    End Sub
    Public Delegate Sub RefreshCallback()
    ''' <summary>
    ''' Queries the list again and then puts back the default cursor.
    ''' </summary>
    Private Sub LoadList()
        Me.Refresh()
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' A Category context gives a condition on the CategoryID column, so category 7 gives
    ''' "&lt;CategoryID column&gt; = 7", and a Review context gives one on ReviewID. Any other
    ''' context reloads with the current filter. The bound object is also kept so that CreateNew can
    ''' fill in its ID.
    ''' </summary>
    Public Overrides Sub Databind(ByVal context As System.Object)
        If TypeOf context Is Common.Business.Category Then
            _category = CType(context, Common.Business.Category)
            _where = Database.Columns.Score.CategoryID & " = " & _category.CategoryID.ToString
        End If
        If TypeOf context Is Common.Business.Review Then
            _review = CType(context, Common.Business.Review)
            _where = Database.Columns.Score.ReviewID & " = " & _review.ReviewID.ToString
        End If

        If TypeOf context Is Common.Business.Category OrElse TypeOf context Is Common.Business.Review Then
            LoadFilteredList()
        Else
            LoadList()
        End If

    End Sub

    Private Sub LoadFilteredList()

        ' Puts a string-table text in front of the condition, so each call adds it to whatever
        ' _where holds at that moment.
        _where = StringTable.GetString(-2086229497) & _where

        LoadList()

    End Sub


    ''' <summary>
    ''' The caller's condition replaces _where, but _category and _review keep their earlier values
    ''' for CreateNew.
    ''' </summary>
    Public Overrides Sub Reload(ByVal where As String)

        _where = where

        LoadFilteredList()

    End Sub


    ''' <summary>
    ''' Check and UnCheck do nothing for this pane.
    ''' </summary>
    Public Overrides Sub Check()
    End Sub

    Public Overrides Sub UnCheck()
    End Sub

    Public Overrides Sub Refresh()

        Try
            Dim oList As Schema.ScoreTable
            Dim dao As New Database.ScoreFacade

            ' "0=0" matches every row, so with an empty filter the query becomes "0=0  Order By
            ' <ScoreID column>".
            Dim strWhere As String = "0=0 "
            If _where.Length > 0 Then strWhere = _where
            strWhere &= " Order By " & Database.Columns.Score.ScoreID

            oList = dao.GetScoreTableWhere(strWhere)

            Me.ScoreList.DataBind(oList)

        Catch ex As Exception

        End Try

    End Sub

#End Region

#Region "MenuHandlers"
    Private Sub HookEvents()

        AddHandler ScoreList.SelectionChanged, New EventHandler(AddressOf ScoreList_SelectionChanged)
        AddHandler ScoreList.DoubleClick, New EventHandler(AddressOf cmiOpen_Click)
        AddHandler cmiNew.Click, New EventHandler(AddressOf cmiNew_Click)
        AddHandler cmiDelete.Click, New EventHandler(AddressOf cmiDelete_Click)
        AddHandler cmiSelectAll.Click, New EventHandler(AddressOf cmiSelectAll_Click)
        AddHandler cmiPrint.Click, New EventHandler(AddressOf cmiPrint_Click)
        AddHandler cmiOpen.Click, New EventHandler(AddressOf cmiOpen_Click)

    End Sub

    Private Sub ScoreList_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        'Do nothing
    End Sub

    Private Sub cmiNew_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        CreateNew()
    End Sub

    Private Sub cmiDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Delete()
    End Sub

    Public Overrides Sub Delete()

        Try
            ' With no selection, nothing is deleted and the grid is not queried again.
            If (ScoreList.SelectedRows.Count <= 0) Then Return

            Dim dao As New Database.ScoreFacade

            Dim i As Integer
            Dim Row As DataGridViewRow = Nothing

            ' Each selected row's Tag holds its ScoreRow. If one delete fails, its message is
            ' shown and the loop goes on to the next row, and the grid is queried again once at
            ' the end.
            For i = 0 To ScoreList.SelectedRows.Count - 1

                Try
                    Row = ScoreList.SelectedRows(i)
                    Dim list As Schema.ScoreRow = CType(ScoreList.SelectedRows(i).Tag, Schema.ScoreRow)
                    dao.DeleteScore(list.ScoreID)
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
        ScoreList.SelectAll()
    End Sub

    ''' <summary>
    ''' Printing is only started when at least one row is selected.
    ''' </summary>
    Private Sub cmiPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            If (ScoreList.SelectedRows.Count <= 0) Then Return

            Print()
        Catch

        End Try
    End Sub

    Private Sub cmiOpen_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Open()
    End Sub

#End Region

#Region "Actions"

#End Region

#Region "IListPane"

    Public Overrides Sub CreateNew()
        Try
            Dim newObject As New Common.Business.Score
            ' The new score takes the ID of the bound category or review, so it shows up in this
            ' filtered list.
            If Not _category Is Nothing Then newObject.CategoryID = _category.CategoryID
            If Not _review Is Nothing Then newObject.ReviewID = _review.ReviewID

            Dim pane As New ScoreView(newObject)
            pane.ShowDialog()
            pane.Dispose()

            Refresh()

        Catch ex As Exception

        End Try
    End Sub

    Public Overrides Sub Open()
        Try
            If (ScoreList.SelectedRows.Count <= 0) Then Return

            ' The index is stored before Refresh binds the grid again.
            selectedRowIndex = ScoreList.SelectedRows(0).Index

            Dim Item As Schema.ScoreRow = CType(ScoreList.SelectedRows(0).Tag, Schema.ScoreRow)

            Dim pane As New ScoreView(New Common.Business.Score(Item))
            pane.ShowDialog()
            pane.Dispose()

            Refresh()

            With ScoreList
                ' After the rebind, the first row is deselected and the stored row is selected
                ' again and made the current cell.
                .Rows(0).Selected = False
                .Rows(selectedRowIndex).Selected = True
                .CurrentCell = .Rows(selectedRowIndex).Cells(0)
            End With

        Catch ex As Exception

        End Try
    End Sub
    Public Overrides Sub Print()

        Try

            ScoreList.Print()

        Catch ex As Exception
            ' Print errors are shown to the user instead of being passed to the menu handler.
            MessageBox.Show(ex.Message)
        End Try

        Return

    End Sub

#End Region


End Class
