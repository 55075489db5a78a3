Imports Common.Business
Imports Database
Imports Schema
Imports Framework.Gui

Partial Class ReviewListPane
    Inherits BaseListPane

    ''' <summary>
    ''' Holds the grid position of the review being opened in Open, so that the same review can be
    ''' selected again after the list reloads.
    ''' </summary>
    Private rowIndex As Integer = 0
    ''' <summary>
    ''' Set by Databind when the criteria is an Employee, and used by CreateNew to fill in the
    ''' employee on a new review.
    ''' </summary>
    Dim currentEmployee As Employee
    Dim currentReviewType As ReviewType
    ''' <summary>
    ''' Holds the where-clause text for the review query; when it is empty, Refresh loads every
    ''' review.
    ''' </summary>
    Dim reviewFilter As String = String.Empty

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Private Sub Initialize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Runs when the pane is loaded, so the grid fills as soon as the pane first appears.
        ReloadWithWaitCursor()

    End Sub

    Public Sub ReloadWithWaitCursor()
        Me.Cursor = Cursors.WaitCursor
        ' BeginInvoke puts RefreshNow on the UI message queue, so the wait cursor is shown before
        ' the query runs and the cursor is reset only after the grid is bound.
        BeginInvoke(New RepaintCallback(AddressOf RefreshNow))

        WireEvents()
    End Sub

    ''' <summary>
    ''' Reloads the grid and then restores the default cursor that ReloadWithWaitCursor replaced.
    ''' </summary>
    Private Sub RefreshNow()
        Refresh()
        Me.Cursor = Cursors.Default
    End Sub

    Public Overrides Sub Databind(ByVal Criteria As Object)

        'Check for Employee
        If TypeOf Criteria Is Employee Then
            currentEmployee = DirectCast(Criteria, Employee)
            ' For an employee with ID 7, the filter becomes the employee ID column name followed
            ' by " = 7"; criteria of any other type leave the filter as it was.
            reviewFilter = Columns.Review.EmployeeID + " = " + currentEmployee.EmployeeID.ToString
        End If

        'Check for Review Type
        If TypeOf Criteria Is ReviewType Then
            currentReviewType = DirectCast(Criteria, ReviewType)
            reviewFilter = Columns.Review.ReviewTypeID + " = " + currentReviewType.ReviewTypeID.ToString
        End If

        ' LoadList prefixes the new filter and reloads the grid straight away.
        LoadList()

    End Sub

    ''' <summary>
    ''' A non-empty filter gets a "1=1 AND " prefix, so a review type of 3 yields "1=1 AND
    ''' &lt;ReviewTypeID column&gt; = 3"; an empty filter stays empty.
    ''' </summary>
    Private Sub LoadList()

        'add complete where clause
        If reviewFilter.Length > 0 Then reviewFilter = "1=1 AND " + reviewFilter

        RefreshNow()

    End Sub

    ''' <summary>
    ''' The caller's filter replaces any filter set by Databind, then gets the same prefix.
    ''' </summary>
    Public Overrides Sub Reload(ByVal Filter As String)
        Me.reviewFilter = Filter
        LoadList()
    End Sub

    Public Overrides Sub Check()
    End Sub

    Public Overrides Sub UnCheck()
    End Sub

    ''' <summary>
    ''' Builds a where clause and binds the resulting table to the grid; a failure is shown in a
    ''' message box and leaves the grid as it was.
    ''' </summary>
    Public Overrides Sub Refresh()
        Try
            Dim facade As ReviewFacade
            Dim getSql As String

            facade = New ReviewFacade

            'Get Sql
            getSql = "1=1"
            If reviewFilter.Length > 0 Then
                getSql = reviewFilter
            End If

            'Add Sort
            getSql = getSql + " Order By " + Columns.Review.Name

            Dim t As ReviewTable = facade.GetReviewTableWhere(getSql)

            ReviewList.DataBind(t)

        Catch ex As Exception
            MessageBox.Show(ex.Message)

        End Try

    End Sub

    ''' <summary>
    ''' Double-clicking the grid and the Open menu item both go to Open.
    ''' </summary>
    Private Sub WireEvents()

        AddHandler ReviewList.SelectionChanged, AddressOf SelectionChanged
        AddHandler ReviewList.DoubleClick, AddressOf ContextMenuOpen

        'Event Handlers for Context Menu
        AddHandler cmiNew.Click, AddressOf ContextMenuNew
        AddHandler cmiDelete.Click, AddressOf ContextMenuDelete
        AddHandler cmiSelectAll.Click, AddressOf ContextMenuSelectAll
        AddHandler cmiPrint.Click, AddressOf ContextMenuPrint
        AddHandler cmiOpen.Click, AddressOf ContextMenuOpen

    End Sub

    Private Sub SelectionChanged(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub ContextMenuNew(ByVal sender As Object, ByVal e As EventArgs)
        CreateNew()
    End Sub

    Private Sub ContextMenuDelete(ByVal sender As Object, ByVal e As EventArgs)
        Delete()
    End Sub

    'Delete Review
    Public Overrides Sub [Delete]()

        Try

            'Make sure a row is selected
            If ReviewList.SelectedRows.Count <= 0 Then Return

            Dim facade As New ReviewFacade

            Dim i As Integer

            Dim row As DataGridViewRow = Nothing

            ' Each selected grid row carries its ReviewRow in Tag, and each review is deleted on
            ' its own, so one failure shows a message and the loop continues.
            For i = 0 To ReviewList.SelectedRows.Count - 1
                Try
                    row = ReviewList.SelectedRows(i)

                    Dim reviewRow As ReviewRow = DirectCast(ReviewList.SelectedRows(i).Tag, ReviewRow)

                    facade.DeleteReview(reviewRow.ReviewID)

                Catch ex As Exception
                    MessageBox.Show(ex.Message)

                End Try

            Next

            ' The grid is reloaded once, after all deletes, so that the removed rows disappear.
            Me.Refresh()

        Catch ex As Exception

        End Try

    End Sub

    Private Sub ContextMenuSelectAll(ByVal sender As Object, ByVal e As EventArgs)
        SelectAll()
    End Sub

    Public Overrides Sub SelectAll()
        ReviewList.SelectAll()
    End Sub

    Private Sub ContextMenuPrint(ByVal sender As Object, ByVal e As EventArgs)

        Try

            'Make sure a row is selected
            If ReviewList.SelectedRows.Count <= 0 Then Return

            Print()

        Catch ex As Exception

        End Try
    End Sub

    Private Sub ContextMenuOpen(ByVal sender As Object, ByVal e As EventArgs)
        Open()
    End Sub

    Public Overrides Sub CreateNew()

        Try

            ' The new review is pre-filled from whichever employee or review type was last passed
            ' to Databind.
            Dim review As New Review
            If currentEmployee IsNot Nothing Then
                review.EmployeeID = currentEmployee.EmployeeID
            End If
            If currentReviewType IsNot Nothing Then
                review.ReviewTypeID = currentReviewType.ReviewTypeID
            End If

            Dim dialog As New ReviewForm(review)
            ' ShowDialog blocks until the form closes; the grid is then reloaded to pick up any
            ' saved changes.
            dialog.ShowDialog()
            dialog.Dispose()
            Refresh()

        Catch ex As Exception

        End Try

    End Sub

    Public Overrides Sub Open()

        Try

            If ReviewList.SelectedRows.Count <= 0 Then
                Exit Sub
            End If

            rowIndex = ReviewList.SelectedRows(0).Index

            Dim row As ReviewRow = DirectCast(ReviewList.SelectedRows(0).Tag, ReviewRow)

            Dim dialog As New ReviewForm(New Review(row))
            dialog.ShowDialog()
            dialog.Dispose()
            Refresh()
            ' After reloading, the review is found again by its ID, because its grid position can
            ' change; if it is no longer found, the old index is kept.
            For Each objRow As DataGridViewRow In ReviewList.Rows
                If DirectCast(objRow.Tag, ReviewRow).ReviewID = row.ReviewID Then rowIndex = objRow.Index
            Next

            ' Reset the selected row index
            With ReviewList
                ' Row 0 is deselected and the found row is selected and made current; an error
                ' here, such as on an empty grid, is silently ignored.
                .Rows.Item(0).Selected = False
                .Rows.Item(rowIndex).Selected = True
                .CurrentCell = .Rows.Item(rowIndex).Cells.Item(0)
            End With

        Catch ex As Exception

        End Try

    End Sub

    Public Overrides Sub Print()

        Try
            ReviewList.Print()
        Catch ex As Exception
            MessageBox.Show(ex.Message)

        End Try

    End Sub

    ''' <summary>
    ''' Matches the signature of RefreshNow so that it can be passed to BeginInvoke.
    ''' </summary>
    Public Delegate Sub RepaintCallback()

End Class
