''' <summary>
''' Shows grant records in a grid, optionally limited to one employee, and lets the user create,
''' open, delete, select and print them. Every data path ends in Refresh, which appends an
''' eligibility-date ordering to the stored filter text, queries the grant facade and binds the
''' returned table to the grid. Databind and Reload only change the shared filter field m_where and
''' then refresh through ApplyFilter, while the bound employee also supplies the employee ID for new
''' grants. Each grid row carries its grant record in Tag, which Delete and Open read back.
''' </summary>
Friend NotInheritable Class GrantListPane


    Private m_currentIndex As Integer = 0


    Private m_employee As Common.Business.Employee

    Private m_where As String = String.Empty

    Public Sub New()
        Me.InitializeComponent()
        AddHandler Me.Load, AddressOf Me.GrantListPane_Load
    End Sub

    Private Sub GrantListPane_Load(ByVal sender As Object, ByVal e As EventArgs)
        Me.LoadGrid()
    End Sub

    ''' <summary>
    ''' BeginInvoke queues DoRefresh on the message loop, so the query runs after the Load handler
    ''' returns; the wait cursor stays until DoRefresh restores it, and the grid handlers are
    ''' attached before that queued refresh runs.
    ''' </summary>
    Public Sub LoadGrid()
        Me.Cursor = Cursors.WaitCursor
        Me.BeginInvoke(New RefreshCallback(AddressOf Me.DoRefresh))
        Me.AddEventHandlers()
    End Sub

    Private Sub DoRefresh()
        Me.Refresh()
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' For an Employee with ID 42, m_where becomes the EmployeeID column name followed by " = 42",
    ''' and ApplyFilter then prefixes "1=1 AND ". Any other value keeps the previous m_where but
    ''' still refreshes.
    ''' </summary>
    Public Overloads Overrides Sub Databind(ByVal value As Object)
        If TypeOf value Is Common.Business.Employee Then
            Me.m_employee = CType(value, Common.Business.Employee)

            Me.m_where = Database.Columns.Grant.EmployeeID & " = " & Me.m_employee.EmployeeID.ToString

        End If
        Me.ApplyFilter()
    End Sub

    Private Sub ApplyFilter()
        ' "1=1" is prepended with AND, and the result replaces m_where, which Refresh then uses
        ' as the whole filter.
        If Me.m_where.Length > 0 Then Me.m_where = "1=1" & " AND " & Me.m_where
        Me.DoRefresh()
    End Sub

    ''' <summary>
    ''' The caller's text is stored as-is before ApplyFilter runs, so an empty string means no
    ''' filter and lists every grant.
    ''' </summary>
    Public Overrides Sub Reload(ByVal where As String)
        Me.m_where = where
        Me.ApplyFilter()
    End Sub


    Public Overrides Sub Check()


    End Sub

    Public Overrides Sub UnCheck()

    End Sub

    Public Overloads Overrides Sub Refresh()
        ' A failure in the query or the bind is shown, and the grid keeps its previous rows.
        Try
            Dim t As Schema.GrantTable
            Dim facade As New Database.GrantFacade
            Dim where As String = "1=1"

            If Me.m_where.Length > 0 Then
                where = Me.m_where
            End If
            ' With an empty m_where the text becomes "1=1 order by " plus the eligibility
            ' column, so all rows are returned in date order.
            where = where & " order by " & Database.Columns.Grant.EligibilityDate

            t = facade.GetGrantTableWhere(where)
            GrantList.DataBind(t)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

#Region " UI Events "
    Private Sub AddEventHandlers()
        AddHandler GrantList.SelectionChanged, AddressOf Me.GrantList_SelectionChanged
        AddHandler GrantList.DoubleClick, AddressOf Me.Open_Click

        AddHandler Me.cmiNew.Click, AddressOf Me.CreateNew_Click
        AddHandler Me.cmiDelete.Click, AddressOf Me.Delete_Click
        AddHandler Me.cmiSelectAll.Click, AddressOf Me.SelectAll_Click
        AddHandler Me.cmiPrint.Click, AddressOf Me.Print_Click
        AddHandler Me.cmiOpen.Click, AddressOf Me.Open_Click

    End Sub

    Private Sub GrantList_SelectionChanged(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub CreateNew_Click(ByVal sender As Object, ByVal e As EventArgs)
        CreateNew()
    End Sub

    Private Sub Delete_Click(ByVal sender As Object, ByVal e As EventArgs)
        Delete()
    End Sub

    Public Overrides Sub Delete()
        Try

            If GrantList.SelectedRows.Count > 0 Then
                Dim facade As New Database.GrantFacade
                Dim i As Integer
                Dim gr As System.Windows.Forms.DataGridViewRow = Nothing

                ' Each selected row is deleted by the GrantID of the record in its Tag; a failed
                ' delete shows its message and the loop moves on to the next row.
                For i = 0 To GrantList.SelectedRows.Count - 1
                    Try
                        gr = GrantList.SelectedRows(i)
                        Dim r As Schema.GrantRow = CType(GrantList.SelectedRows(i).Tag, Schema.GrantRow)
                        facade.DeleteGrant(r.GrantID)
                    Catch ex As Exception
                        MessageBox.Show(ex.Message)

                    End Try
                Next

                ' The grid is reloaded once after every delete has been attempted, not after each
                ' one.
                Refresh()
            End If
        Catch
        End Try
    End Sub

    Private Sub SelectAll_Click(ByVal sender As Object, ByVal e As EventArgs)
        Me.SelectAll()
    End Sub

    Public Overrides Sub SelectAll()
        Me.GrantList.SelectAll()
    End Sub

    Private Sub Print_Click(ByVal sender As Object, ByVal e As EventArgs)
        Try
            ' Printing happens only when at least one row is selected, and any exception raised
            ' here is ignored.
            If GrantList.SelectedRows.Count > 0 Then Print()

        Catch
        End Try
    End Sub

    Private Sub Open_Click(ByVal sender As Object, ByVal e As EventArgs)
        Open()
    End Sub


    Public Overrides Sub CreateNew()
        Try
            Dim f As Common.Business.Grant = New Common.Business.Grant
            ' When an employee is bound, the new grant is pre-filled with that employee's ID;
            ' otherwise it is left unassigned.
            If Not Me.m_employee Is Nothing Then
                f.EmployeeID = Me.m_employee.EmployeeID
            End If

            Dim g As New GrantForm(f)
            g.ShowDialog()
            g.Dispose()
            ' The list is reloaded after the modal form closes, whether or not anything was saved.
            Refresh()

        Catch
        End Try
    End Sub

    Public Overrides Sub Open()

        Try
            If GrantList.SelectedRows.Count > 0 Then
                ' The selected row's position is remembered so the selection can be restored after
                ' the reload.
                Me.m_currentIndex = GrantList.SelectedRows(0).Index
                Dim r As Schema.GrantRow = CType(GrantList.SelectedRows(0).Tag, Schema.GrantRow)
                Dim f As New GrantForm(New Common.Business.Grant(r))
                f.ShowDialog()
                f.Dispose()
                Refresh()
                ' After the reload, the row whose record has the same GrantID wins; if the edit
                ' moved the grant from row 3 to row 5, the index becomes 5. If no row matches, the
                ' old position is kept.
                For Each objRow As DataGridViewRow In GrantList.Rows
                    If CType(objRow.Tag, Schema.GrantRow).GrantID = r.GrantID Then Me.m_currentIndex = objRow.Index
                Next
                With GrantList
                    ' Row 0 is deselected before the remembered row is selected and made current.
                    ' Any exception in Open, including an index past the new row count, is
                    ' ignored.
                    .Rows(0).Selected = False
                    .Rows(Me.m_currentIndex).Selected = True
                    .CurrentCell = .Rows(Me.m_currentIndex).Cells(0)
                End With
            End If
        Catch ex As Exception
        End Try
    End Sub

    Public Overrides Sub Print()
        Try
            Me.GrantList.Print()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' Parameterless delegate that matches DoRefresh, so LoadGrid can pass it to BeginInvoke.
    ''' </summary>
    Public Delegate Sub RefreshCallback()

End Class
