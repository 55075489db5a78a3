' Shows a grid of targets, optionally limited to one employee, and lets the user create, open,
' delete, select all and print them from a context menu or by double-clicking. Databind and Reload
' store a filter condition in m_comboString, and DrawListData prefixes it before BindButtons calls
' the overridden Refresh. Refresh asks TargetFacade for matching rows, sorted by the name column,
' and binds them to the grid. Editing happens in a modal TargetForm, and the list is requeried
' when the form closes.
Imports Common.Business
Imports Database
Imports Schema

Friend NotInheritable Class TargetListPane

#Region " Local Variables "

    ''' <summary>
    ''' Row index that Open reselects after the grid is rebound, falling back to the row that was
    ''' selected before editing.
    ''' </summary>
    Private m_IndexOfLastSelectedRow As Integer = 0
    Private m_employee As Employee 'Will hold the reference to the employee we are currently viewing.
    ''' <summary>
    ''' Condition text without the WHERE keyword; while it is empty, Refresh queries with "1=1" and
    ''' so returns every target.
    ''' </summary>
    Private m_comboString As String = String.Empty

#End Region

#Region " Constructor "

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

#End Region

#Region " Load "

    Private Sub TargetListPane_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        DrawData()
    End Sub

#End Region

#Region " Drawing "

    Public Sub DrawData()
        Me.Cursor = Cursors.WaitCursor
        ' BeginInvoke queues BindButtons on the UI thread, so the query runs after the current
        ' handler returns, and the wait cursor stays until BindButtons resets it.
        Me.BeginInvoke(New RefreshCallback(AddressOf BindButtons))

        'Hook up the events
        BindEvents()
    End Sub

    Private Sub BindButtons()
        Me.Refresh()
        Me.Cursor = Cursors.Default
    End Sub

#Region " Databinding and Reloading "

    Public Overloads Overrides Sub Databind(ByVal objectToBind As Object)

        If TypeOf objectToBind Is Employee Then
            m_employee = CType(objectToBind, Employee)
            ' For employee 42 this yields the EmployeeID column name followed by " = 42". An
            ' object that is not an Employee keeps the previous filter but still redraws.
            m_comboString = Columns.Target.EmployeeID & " = " & m_employee.EmployeeID.ToString
        End If

        DrawListData()
    End Sub

    Private Sub DrawListData()
        'Give the sting a default where
        If m_comboString.Length > 0 Then m_comboString = "1=1 AND " & m_comboString
        BindButtons()
    End Sub

    ''' <summary>
    ''' The caller passes a bare condition that starts with a column name, because DrawListData adds
    ''' "1=1 AND " in front of it.
    ''' </summary>
    Public Overrides Sub Reload(ByVal whereClause As String)
        m_comboString = whereClause
        DrawListData()
    End Sub

#End Region

#End Region

#Region " IListFrame "

    Public Overloads Overrides Sub Check()

    End Sub

    Public Overloads Overrides Sub UnCheck()

    End Sub

    Public Overloads Overrides Sub Refresh()
        'Catch errors from databinding if a filter has been set.
        Try
            Dim facade As New TargetFacade
            Dim table As TargetTable = Nothing

            Dim whereClause As String = "1=1"
            If m_comboString.Length > 0 Then
                whereClause = m_comboString
            End If

            ' With no filter, the text sent to the facade is "1=1 ORDER BY " plus the name column.
            whereClause = whereClause & " ORDER BY " & Columns.Target.Name

            ' Any failure, including a malformed filter, is shown here and the grid keeps its
            ' previous rows.
            table = facade.GetTargetTableWhere(whereClause)
            Me.TargetList.DataBind(table)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

#End Region

#Region " Events "


    Private Sub BindEvents()
        ' Double-clicking the grid and the Open menu item share OpenHandler, so both open the
        ' first selected row.
        AddHandler Me.TargetList.SelectionChanged, AddressOf HandleDataGridViewSelectionChanged
        AddHandler Me.TargetList.DoubleClick, AddressOf OpenHandler
        AddHandler Me.cmiNew.Click, AddressOf CreateNewHandler
        AddHandler Me.cmiDelete.Click, AddressOf DeleteHandler
        AddHandler Me.cmiSelectAll.Click, AddressOf SelectAllHandler
        AddHandler Me.cmiPrint.Click, AddressOf PrintHandler
        AddHandler Me.cmiOpen.Click, AddressOf OpenHandler
    End Sub

    Private Sub HandleDataGridViewSelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

#Region "ContextMenuHandlers"

    Private Sub CreateNewHandler(ByVal sender As Object, ByVal e As System.EventArgs)
        CreateNew()
    End Sub

    Private Sub DeleteHandler(ByVal sender As Object, ByVal e As System.EventArgs)
        Delete()
    End Sub

    'Delete based on selection.
    Public Overrides Sub Delete()
        Try
            If Me.TargetList.SelectedRows.Count <= 0 Then
                Return
            End If

            Dim facade As New TargetFacade
            Dim i As Integer
            Dim row As DataGridViewRow = Nothing

            ' Each selected row's Tag holds its TargetRow, which is deleted by TargetID. A failure
            ' on one row is shown and the loop moves on to the remaining rows, then the grid is
            ' requeried once.
            For i = 0 To Me.TargetList.SelectedRows.Count - 1
                Try
                    row = Me.TargetList.SelectedRows(i)
                    Dim target As Schema.TargetRow = CType(Me.TargetList.SelectedRows(i).Tag, TargetRow)
                    facade.DeleteTarget(target.TargetID)
                Catch ex As Exception
                    MessageBox.Show(ex.Message)
                End Try
            Next
            Me.Refresh()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub SelectAllHandler(ByVal sender As Object, ByVal e As System.EventArgs)
        SelectAll()
    End Sub

    Public Overrides Sub SelectAll()
        Me.TargetList.SelectAll()
    End Sub

    Private Sub PrintHandler(ByVal sender As Object, ByVal e As EventArgs)
        Try
            If Me.TargetList.SelectedRows.Count <= 0 Then
                Return
            Else
                Print()
            End If

        Catch ex As Exception
        End Try
    End Sub

    Private Sub OpenHandler(ByVal sender As Object, ByVal e As EventArgs)
        Open()
    End Sub

    Public Overrides Sub CreateNew()
        Try
            Dim target As New Target

            ' Linking the new target to the viewed employee lets it match the current employee
            ' filter when the list is refreshed.
            If Not m_employee Is Nothing Then
                target.EmployeeID = m_employee.EmployeeID
            End If

            Dim editor As New TargetForm(target)
            editor.ShowDialog()
            editor.Dispose()
            Me.Refresh()
        Catch ex As Exception
        End Try
    End Sub

    Public Overrides Sub Open()
        Try

            If Me.TargetList.SelectedRows.Count <= 0 Then
                Return
            End If

            m_IndexOfLastSelectedRow = Me.TargetList.SelectedRows(0).Index
            Dim target As Schema.TargetRow = CType(Me.TargetList.SelectedRows(0).Tag, TargetRow)
            Dim editor As New TargetForm(New Target(target))
            editor.ShowDialog()
            editor.Dispose()
            Me.Refresh()
            ' Refresh rebinds and re-sorts by name, so the edited target may have moved; its new
            ' position is found by matching TargetID.
            For Each objRow As DataGridViewRow In Me.TargetList.Rows
                If CType(objRow.Tag, TargetRow).TargetID = target.TargetID Then m_IndexOfLastSelectedRow = objRow.Index
            Next
            With Me.TargetList
                ' The first row is deselected so that only the edited row stays selected, and
                ' CurrentCell moves the grid's focus to that row.
                .Rows(0).Selected = False
                .Rows(m_IndexOfLastSelectedRow).Selected = True
                .CurrentCell = .Rows(m_IndexOfLastSelectedRow).Cells(0)
            End With
        Catch ex As Exception
        End Try
    End Sub

    Public Overrides Sub Print()
        Try
            Me.TargetList.Print()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

#End Region

#End Region

    ''' <summary>
    ''' Parameterless signature that DrawData uses to pass BindButtons to BeginInvoke.
    ''' </summary>
    Public Delegate Sub RefreshCallback()

End Class
