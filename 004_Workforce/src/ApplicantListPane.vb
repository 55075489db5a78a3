' Shows applicants in a grid, narrowed by whichever lookup item (code, district, gender type,
' reference or veteran type) was last passed to Databind, and sorted by last name. Databind or
' Reload sets a filter text, ApplyFilter prefixes it, and Refresh sends it with a sort clause to
' ApplicantFacade and binds the returned table to ApplicantList. The context-menu and grid
' handlers are attached in LoadApplicants, which runs on Load. CreateNew and Open show
' ApplicantForm modally and then query again, with CreateNew filling in the IDs of every lookup
' item bound so far.
Partial Friend NotInheritable Class ApplicantListPane
    Inherits Framework.Gui.BaseListPane


#Region "Private Variables"

    ''' <summary>
    ''' Index of the row to select again after Open; Delete declares a local of the same name, which
    ''' hides this field there.
    ''' </summary>
    Private selectedRow As Integer = 0
    ''' <summary>
    ''' These five fields are never cleared, so an item bound by an earlier Databind call still
    ''' pre-fills CreateNew after a later call binds another type.
    ''' </summary>
    Private code As Common.Business.Code
    Private district As Common.Business.District
    Private genderType As Common.Business.GenderType
    Private reference As Common.Business.Reference
    Private veteranType As Common.Business.VeteranType
    ''' <summary>
    ''' Condition text without the leading "1=1"; empty means every applicant is listed.
    ''' </summary>
    Private _Filter As String = String.Empty

#End Region

    ''' <summary>
    ''' Target type for the BeginInvoke in LoadApplicants.
    ''' </summary>
    Public Delegate Sub RefreshCallback()

#Region "Constructor(s)"


    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        AddHandler Me.Load, AddressOf ApplicantListPane_Load
    End Sub

#End Region

    Private Sub ApplicantListPane_Load(ByVal sender As Object, ByVal e As System.EventArgs)
        LoadApplicants()
    End Sub

    Public Sub LoadApplicants()
        ' The wait cursor is cleared in RefreshList, which runs even when the query fails because
        ' Refresh catches its own errors.
        Me.Cursor = Cursors.WaitCursor
        ' BeginInvoke queues the refresh on the message loop instead of running it now, so the
        ' cursor goes back to default once the data loads, and the handlers below are attached
        ' first.
        Me.BeginInvoke(New RefreshCallback(AddressOf RefreshList))
        AttachHandlers()
    End Sub

    ''' <summary>
    ''' ApplyFilter also calls this, so every filter change resets the cursor.
    ''' </summary>
    Private Sub RefreshList()
        Refresh()
        Me.Cursor = Cursors.Default
    End Sub


#Region "BaseListPane Overrides"

    ''' <summary>
    ''' The checks are independent, so each matching type overwrites _Filter. If the item matches
    ''' none of the five types, the old _Filter is applied again. Example: a District with
    ''' DistrictID 7 gives "&lt;DistrictID column&gt;=7", which ApplyFilter turns into "1=1 AND
    ''' &lt;DistrictID column&gt;=7".
    ''' </summary>
    Public Overrides Sub Databind(ByVal dataItem As Object)
        If TypeOf dataItem Is Common.Business.Code Then
            code = CType(dataItem, Common.Business.Code)

            _Filter = Database.Columns.Applicant.CodeID + "=" + code.CodeID.ToString()
        End If

        If TypeOf dataItem Is Common.Business.District Then
            district = CType(dataItem, Common.Business.District)

            _Filter = Database.Columns.Applicant.DistrictID + "=" + district.DistrictID.ToString
        End If

        If TypeOf dataItem Is Common.Business.GenderType Then
            genderType = CType(dataItem, Common.Business.GenderType)

            _Filter = Database.Columns.Applicant.GenderTypeID + "=" + genderType.GenderTypeID.ToString
        End If

        If TypeOf dataItem Is Common.Business.Reference Then
            reference = CType(dataItem, Common.Business.Reference)

            _Filter = Database.Columns.Applicant.ReferenceID + "=" + reference.ReferenceID.ToString
        End If

        If TypeOf dataItem Is Common.Business.VeteranType Then
            veteranType = CType(dataItem, Common.Business.VeteranType)

            _Filter = Database.Columns.Applicant.VeteranTypeID + "=" + veteranType.VeteranTypeID.ToString
        End If

        ApplyFilter()
    End Sub

    Private Sub ApplyFilter()
        ' An empty filter stays empty, so Refresh falls back to "1=1".
        If _Filter.Length > 0 Then _Filter = "1=1 AND " + _Filter
        RefreshList()
    End Sub

    ''' <summary>
    ''' The caller's text replaces the Databind filter, but the bound lookup fields stay set for
    ''' CreateNew.
    ''' </summary>
    Public Overrides Sub Reload(ByVal filter As String)
        _Filter = filter
        ApplyFilter()
    End Sub

    Public Overrides Sub Check()
    End Sub

    Public Overrides Sub UnCheck()
    End Sub

    Public Overrides Sub Refresh()
        Try
            Dim applicantListSchema As Schema.ApplicantTable
            Dim appFacade As New Database.ApplicantFacade
            Dim filter As String = "1=1"

            ' With no filter the text sent becomes "1=1 ORDER BY <LastName column>", because the
            ' sort is added to the same string.
            If _Filter.Length > 0 Then
                filter = _Filter
            End If
            filter = filter + " ORDER BY " + Database.Columns.Applicant.LastName

            ' If the query throws, DataBind is not reached and the message is shown instead.
            applicantListSchema = appFacade.GetApplicantTableWhere(filter)
            ApplicantList.DataBind(applicantListSchema)
        Catch er As Exception
            MessageBox.Show(er.Message)
        End Try

    End Sub

    Private Sub AttachHandlers()
        AddHandler ApplicantList.SelectionChanged, AddressOf ApplicantList_SelectionChanged
        AddHandler ApplicantList.DoubleClick, AddressOf ApplicantList_DoubleClick
        AddHandler cmiNew.Click, AddressOf cmiNew_Click
        AddHandler cmiDelete.Click, AddressOf cmiDelete_Click
        AddHandler cmiSelectAll.Click, AddressOf cmiSelectAll_Click
        AddHandler cmiPrint.Click, AddressOf cmiPrint_Click
        ' Menu Open shares the double-click handler, so both routes end in Open.
        AddHandler cmiOpen.Click, AddressOf ApplicantList_DoubleClick
    End Sub

    Private Sub ApplicantList_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub cmiNew_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        CreateNew()
    End Sub

    Private Sub cmiDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Delete()
    End Sub

    Public Overrides Sub Delete()
        Try
            ' Any error outside the per-row loop is swallowed without a message.
            If ApplicantList.SelectedRows.Count <= 0 Then
                Exit Sub
            End If
            With New Database.ApplicantFacade
                Dim x As Integer
                Dim selectedRow As DataGridViewRow = Nothing
                ' Each selected row is deleted on its own. A failed row shows its message, and the
                ' loop goes on with the rest.
                For x = 0 To ApplicantList.SelectedRows.Count - 1
                    Try
                        selectedRow = ApplicantList.SelectedRows(x)
                        ' The row's Tag must hold a Schema.ApplicantRow; any other value makes
                        ' DirectCast throw, which is reported for that row only.
                        Dim applicantSchema As Schema.ApplicantRow = DirectCast(ApplicantList.SelectedRows(x).Tag, Schema.ApplicantRow)
                        .DeleteApplicant(applicantSchema.ApplicantID)
                    Catch ex As Exception
                        MessageBox.Show(ex.Message)

                    End Try
                Next
                ' The grid is requeried once after all deletes, so SelectedRows does not change
                ' while the loop walks it.
                Me.Refresh()
            End With
        Catch ex As Exception
        End Try
    End Sub

    Private Sub cmiSelectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        SelectAll()
    End Sub

    Public Overrides Sub SelectAll()
        ApplicantList.SelectAll()
    End Sub

    Private Sub cmiPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            ' Print runs only when at least one row is selected.
            If ApplicantList.SelectedRows.Count <= 0 Then
                Exit Sub
            End If
            Print()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Handles the Double Click event of the ApplicantList control.
    ''' </summary>
    ''' <param name="sender">The source of the event.</param>
    ''' <param name="e">The <see cref="System.EventArgs"/> instance containing the event data.</param>
    Private Sub ApplicantList_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)
        Open()
    End Sub


#End Region

    ''' <summary>
    ''' Every lookup item bound so far is copied onto the new applicant, so the form opens with
    ''' those IDs set.
    ''' </summary>
    Public Overrides Sub CreateNew()
        Try
            Dim oApplicant As New Common.Business.Applicant

            If code IsNot Nothing Then
                oApplicant.CodeID = code.CodeID
            End If
            If district IsNot Nothing Then
                oApplicant.DistrictID = district.DistrictID
            End If
            If Not genderType Is Nothing Then
                oApplicant.GenderTypeID = genderType.GenderTypeID
            End If
            If reference Is Nothing = False Then
                oApplicant.ReferenceID = reference.ReferenceID
            End If
            If veteranType Is Nothing = False Then
                oApplicant.VeteranTypeID = veteranType.VeteranTypeID
            End If

            Dim f As New ApplicantForm(oApplicant)


            ' Refresh runs after the form closes however it was closed, and errors here are
            ' swallowed.
            f.ShowDialog()
            f.Dispose()
            Refresh()
        Catch err As Exception
        End Try
    End Sub

    Public Overrides Sub Open()
        Try
            If ApplicantList.SelectedRows.Count <= 0 Then
                Exit Sub
            End If
            ' The old index is kept as a fallback in case the applicant is not found after the
            ' refresh.
            selectedRow = ApplicantList.SelectedRows(0).Index
            Dim applicantRow As Schema.ApplicantRow
            applicantRow = DirectCast(ApplicantList.SelectedRows(0).Tag, Schema.ApplicantRow)
            ' Only the first selected row is opened, even when several are selected.
            Dim f As New ApplicantForm(New Common.Business.Applicant(applicantRow))
            f.ShowDialog()
            f.Dispose()

            Refresh()
            ' The applicant is matched by ApplicantID because sorting by last name may have moved
            ' it.
            For Each objRow As DataGridViewRow In ApplicantList.Rows
                If DirectCast(objRow.Tag, Schema.ApplicantRow).ApplicantID = applicantRow.ApplicantID Then selectedRow = objRow.Index
            Next

            ' The row is selected again where the applicant now sits in the re-sorted list. An
            ' index past the end throws here and is caught below.
            With ApplicantList
                ' On an empty list Rows(0) throws, and the empty catch ends the method without a
                ' message.
                .Rows(0).Selected = False
                .Rows(selectedRow).Selected = True
                .CurrentCell = .Rows(selectedRow).Cells(0)
            End With

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Errors from the grid's print are shown in a message box.
    ''' </summary>
    Public Overrides Sub Print()
        Try
            ApplicantList.Print()
        Catch err As Exception
            MessageBox.Show(err.Message)
        End Try
    End Sub

End Class
