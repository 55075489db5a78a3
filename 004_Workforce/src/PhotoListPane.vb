' Lists an employee's photos, or photos matching a given filter, in a grid and offers new, open,
' delete, select-all and print commands. Load runs ReloadPhotos, which sets a wait cursor, queues
' the first data load and wires the grid and context-menu events. Databind and Reload set the
' stored filter and go through RefreshList. The overridden Refresh performs the actual query and
' binding. Every command that changes data ends by calling Refresh so the grid is queried again.
Partial Friend NotInheritable Class PhotoListPane

    Public Delegate Sub RefreshCallback()

    ''' <summary>
    ''' Index of the row last opened, kept so the selection can be restored after the grid is
    ''' reloaded.
    ''' </summary>
    Private _Row As Int32 = 0

    ''' <summary>
    ''' Bound employee, or Nothing until Databind receives one; CreateNew links new photos to it.
    ''' </summary>
    Private _Employee As Common.Business.Employee

    ''' <summary>
    ''' Filter text placed before ORDER BY; when empty, Refresh falls back to its own non-null
    ''' PhotoID condition.
    ''' </summary>
    Private _Criteria As String = String.Empty

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        AddHandler Me.Load, AddressOf PhotosPane_Load
    End Sub

    Private Sub PhotosPane_Load(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.ReloadPhotos()
    End Sub

#Region " Methods "

    ''' <summary>
    ''' Load calls this; the cursor reverts after the queued refresh runs, so the wait cursor also
    ''' covers the load.
    ''' </summary>
    Public Sub ReloadPhotos()
        Me.Cursor = Cursors.WaitCursor
        ' BeginInvoke posts RefreshGrid to the message queue, so the query runs after Load returns
        ' and the wait cursor stays set until the grid has been filled.
        Me.BeginInvoke(New RefreshCallback(AddressOf RefreshGrid))
        Me.SetHandlers()
    End Sub

    Private Sub RefreshGrid()
        Me.Refresh()
        Me.Cursor = Cursors.Default
    End Sub

    Public Overrides Sub Databind(ByVal BusinessObject As Object)
        If TypeOf BusinessObject Is Common.Business.Employee Then
            _Employee = CType(BusinessObject, Common.Business.Employee)
            ' For employee ID 7, this gives the photo employee column name, then "=", then "7".
            _Criteria = Database.Columns.Photo.EmployeeID + "=" + _Employee.EmployeeID.ToString
        End If
        ' A business object that is not an Employee still triggers a refresh using the current
        ' filter.
        Me.RefreshList()
    End Sub

    Private Sub RefreshList()
        ' The prefix is written back into the field, so each further call adds another "1=1 AND "
        ' before the same condition.
        If _Criteria.Length > 0 Then _Criteria = "1=1 AND " + _Criteria
        Me.RefreshGrid()
    End Sub

    Public Overrides Sub Reload(ByVal Criteria As String)
        _Criteria = Criteria
        Me.RefreshList()
    End Sub

    Public Overrides Sub Check()
        ' pass
    End Sub

    Public Overrides Sub UnCheck()
        ' pass
    End Sub

    ''' <summary>
    ''' Overriding Refresh means any call to it, including the one in RefreshGrid, queries the
    ''' database again instead of only repainting.
    ''' </summary>
    Public Overrides Sub Refresh()
        Try
            Dim table As Schema.PhotoTable
            Dim _PhotoFacade As New Database.PhotoFacade
            Dim criteria As String = "PhotoID is not null"
            If _Criteria.Length > 0 Then
                criteria = _Criteria
            End If
            ' The ORDER BY is appended after the filter, so a filter must be a bare condition
            ' without its own ordering clause.
            criteria += " ORDER BY " + Database.Columns.Photo.PhotoID
            table = _PhotoFacade.GetPhotoTableWhere(criteria)
            Me.PhotoList.DataBind(table)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

#End Region

    ' <summary>
    ' Sets the management functions for the grid like refresh context etc
    ' </summary>
    Private Sub SetHandlers()
        AddHandler PhotoList.SelectionChanged, AddressOf RefreshContext
        AddHandler PhotoList.DoubleClick, AddressOf PhotoList_DoubleClick
        AddHandler cmiNew.Click, AddressOf New1_Click
        AddHandler cmiDelete.Click, AddressOf PhotoDelete_Click
        AddHandler cmiSelectAll.Click, AddressOf SelectAll_Click
        AddHandler cmiPrint.Click, AddressOf PhotoPrint_Click
        AddHandler cmiOpen.Click, AddressOf PhotoList_DoubleClick
    End Sub

    ' <summary>
    ' Refreshes the context to keep it current
    ' </summary>
    Private Sub RefreshContext(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub New1_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.CreateNew()
    End Sub

    Private Sub PhotoDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.Delete()
    End Sub

    Public Overrides Sub Delete()
        Try
            If Me.PhotoList.SelectedRows.Count <= 0 Then
                Return
            End If
            Dim photoFacade As Database.PhotoFacade
            photoFacade = New Database.PhotoFacade
            Dim i As Int32
            Dim row As System.Windows.Forms.DataGridViewRow = Nothing
            ' Each selected row's Tag must hold a PhotoRow; a failed delete shows its message and
            ' the loop moves on. The grid is reloaded once, after all rows are processed.
            For i = 0 To Me.PhotoList.SelectedRows.Count - 1
                Try
                    row = Me.PhotoList.SelectedRows(i)
                    Dim data As Schema.PhotoRow = CType(Me.PhotoList.SelectedRows(i).Tag, Schema.PhotoRow)
                    photoFacade.DeletePhoto(data.PhotoID)
                Catch ex As Exception
                    MessageBox.Show(ex.Message)
                End Try
            Next
            Me.Refresh()
        Catch ex As Exception
            ' pass
        End Try
    End Sub

    Private Sub SelectAll_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.SelectAll()
    End Sub

    Public Overrides Sub SelectAll()
        Me.PhotoList.SelectAll()
    End Sub

    Private Sub PhotoPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            If Me.PhotoList.SelectedRows.Count <= 0 Then
                Return
            End If
            Me.Print()
        Catch ex As Exception
            ' pass
        End Try
    End Sub

    Private Sub PhotoList_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.Open()
    End Sub

    Public Overrides Sub CreateNew()
        Try
            Dim newPhoto As New Common.Business.Photo
            ' With no bound employee, the new photo keeps its default EmployeeID.
            If Not _Employee Is Nothing Then
                newPhoto.EmployeeID = _Employee.EmployeeID
            End If
            Dim detail As New PhotoForm(newPhoto)
            detail.ShowDialog()
            detail.Dispose()
            ' The reload runs whatever the dialog's outcome was, so cancelled edits also cause a
            ' query.
            Me.Refresh()
        Catch ex As Exception
            ' pass
        End Try
    End Sub

    Public Overrides Sub Open()
        Try
            If Me.PhotoList.SelectedRows.Count <= 0 Then
                Return
            End If
            ' record which row was selected
            _Row = Me.PhotoList.SelectedRows(0).Index
            ' create the dialog
            Dim row As Schema.PhotoRow = _
            CType(Me.PhotoList.SelectedRows(0).Tag, Schema.PhotoRow)
            Dim detail As New PhotoForm(New Common.Business.Photo(row))
            detail.ShowDialog()
            detail.Dispose()
            Me.Refresh()
            ' reset the highlite
            With Me.PhotoList
                ' The reload leaves row 0 selected, so it is cleared before the saved index is
                ' reselected. If the list has shrunk below that index, the exception is discarded.
                .Rows(0).Selected = False
                .Rows(_Row).Selected = True
                .CurrentCell = .Rows(_Row).Cells(0)
            End With
        Catch ex As Exception
            ' pass
        End Try
    End Sub

    Public Overrides Sub Print()
        Try
            ' Failures while printing are shown to the user rather than discarded like the other
            ' commands' errors.
            Me.PhotoList.Print()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            'pass
        End Try
    End Sub

End Class
