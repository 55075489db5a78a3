' Shows and edits one application record through editor controls grouped on managed panels. Event
' handlers are attached on Load. From then on, each ApplicationChanged event rebinds every editor
' to the current Application. ApplicationValidating copies the applicant, department and position
' selections back into that record. When a selection is missing, it uses the first record returned
' by the matching database facade. The export, print, clipboard and delete actions catch and
' ignore their own exceptions. Each add-new button opens a modal form and then rebinds its editor.
#Region " Imports "

Imports System.Drawing
Imports System.ComponentModel
Imports Framework

#End Region

Friend NotInheritable Class ApplicationDetailView
    Inherits Framework.Gui.ApplicationBaseView

#Region " Constructors "

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' The handlers in InitEvents are not attached until the form raises Load, so changes
        ' before then don't reach them.
        AddHandler Me.Load, AddressOf ApplicationDetailView_Load

    End Sub

    Private Sub ApplicationDetailView_Load(ByVal sender As Object, ByVal e As System.EventArgs)

        InitEvents()

    End Sub

#End Region

#Region " Methods "

    Public Overrides Sub InitializeView()

        ' Reuses the change handler with Nothing arguments to bind all editors to the current
        ' Application; the handler never reads its arguments.
        Application_ApplicationChanged(Nothing, Nothing)

    End Sub

    Private Sub InitEvents()

        AddHandler ApplicationChanged, AddressOf Application_ApplicationChanged
        AddHandler ApplicationValidating, AddressOf Application_ApplicationValidating

        AddHandler GeneralNavButton.Click, AddressOf navGeneral_Click

        AddHandler Me.Resize, AddressOf PanelManager1_Resize

    End Sub


    Private Sub Application_ApplicationChanged(ByVal sender As Object, ByVal e As Common.ApplicationEventArgs)

        ' Designer-hosted instances skip binding entirely.
        If Me.DesignMode Then Exit Sub

        'Bind each editor to the current application
        For i As Integer = 0 To PanelManager.Panels.Count - 1
            Dim panel As Common.ManagedPanel = CType(PanelManager.Panels(i), Common.ManagedPanel)
            For j As Integer = 0 To panel.Controls.Count - 1
                Dim ctrl As Control = panel.Controls(j)
                Try
                    ' A control that isn't an IEditorControl fails the cast, and the empty Catch
                    ' absorbs it. Only editors get bound, and one failing control doesn't stop the
                    ' loop.
                    CType(ctrl, Gui.IEditorControl).Databind(Application)
                Catch ex As Exception
                End Try
            Next
        Next

    End Sub

    Private Sub Application_ApplicationValidating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        Try
            Dim applicantID As Integer = ApplicantEditor.SelectedValue
            Dim departmentID As Integer = ApplicationDepartmentIDEditor1.SelectedValue
            Dim positionID As Integer = PositionEditor.SelectedValue

            ' A selected value of zero or less counts as no choice. For example, with applicant
            ' selection 0, the ID of the first applicant from the database is used instead.
            If applicantID <= 0 Then
                applicantID = FetchApplicantID()
            End If

            If departmentID <= 0 Then
                departmentID = FetchDepartmentID()
            End If

            If positionID <= 0 Then
                positionID = FetchPositionID()
            End If

            Application.ApplicantID = applicantID
            Application.DepartmentID = departmentID
            Application.PositionID = positionID

            ' Only unsaved applications (ID zero or less) are stamped with the current time; saved
            ' ones keep their stamp.
            If Application.ApplicationID <= 0 Then
                Application.DateStamp = Now
            End If

        Catch ex As Exception
        End Try

    End Sub


    Private Function FetchApplicantID() As Integer
        Dim retVal As Integer
        Dim cm As New Database.ApplicantFacade

        Try
            ' With no applicants, the indexing throws and is caught, so retVal stays 0. The
            ' department and position fetches below behave the same way.
            retVal = cm.GetAllApplicants()(0).ApplicantID
        Catch ex As Exception

        End Try
        Return retVal

    End Function

    Private Function FetchDepartmentID() As Integer
        Dim retVal As Integer
        Dim cm As New Database.DepartmentFacade
        Try
            retVal = cm.GetAllDepartments()(0).DepartmentID
        Catch ex As Exception

        End Try
        Return retVal

    End Function

    Private Function FetchPositionID() As Integer
        Dim retVal As Integer
        Dim cm As New Database.PositionFacade
        Try
            retVal = cm.GetAllPositions()(0).PositionID
        Catch ex As Exception

        End Try
        Return retVal

    End Function
#End Region

#Region " Panel Changed "

    Private Sub navGeneral_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        GeneralNavButton.Checked = True
        PanelManager.SelectedPanel = GeneralPanel
    End Sub

    Private Sub PanelManager1_Resize(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Keeps the panel area 170 pixels narrower than the view, so an 800-wide view gives 630.
        PanelManager.Width = Me.Width - 170
    End Sub

#End Region

#Region " Actions "

    Public Overrides Sub Export()
        Try
            Dim report As New ReportDocument
            report.SetSource(Application.ToString)
            report.Normalize()
        Catch ex As Exception
        End Try
    End Sub

    Public Overrides Sub Print()
        Try
            Dim report As New ReportDocument
            report.SetSource(Application.ToString)
            report.PrintReport()
        Catch ex As Exception
        End Try
    End Sub

    Public Overrides Sub Refresh()
        ' Raises a change notification carrying the current Application, so listeners reload it.
        NotifyChange(Me, New Gui.ChangeEventArgs(New Common.ApplicationEventArgs(Me.Application)))

    End Sub


    Public Overrides Sub Delete()
        Try
            MyBase.Delete()
        Catch ex As Exception

        End Try
    End Sub

    Public Overrides Sub Cut()
        Try
            ' If ActiveControl is Nothing or lacks IEditControl, the call throws and is caught, so
            ' Cut does nothing; Copy and Paste below work the same way.
            CType(Me.ActiveControl, Common.IEditControl).Cut()
        Catch ex As Exception

        End Try
    End Sub

    Public Overrides Sub Copy()
        Try
            CType(Me.ActiveControl, Common.IEditControl).Copy()
        Catch ex As Exception

        End Try
    End Sub

    Public Overrides Sub Paste()
        Try

            CType(Me.ActiveControl, Common.IEditControl).Paste()
        Catch ex As Exception

        End Try
    End Sub

#End Region

#Region " Private Event Handler "

    Private Sub ApplicantEditor_AddNewItemClicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles ApplicantEditor.AddNewItemClicked
        ' The wait cursor covers the modal dialog. The editor is rebound afterwards so its list
        ' can include the newly added item. The cursor is reset after the Try block, even if
        ' something failed.
        Me.Cursor = Cursors.WaitCursor
        Try
            Dim frm As New ApplicantForm
            frm.ShowDialog()
            frm.Dispose()
            ApplicantEditor.DataBind(Application)
        Catch ex As Exception
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub ApplicationDepartmentIDEditor1_AddNewItemClicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles ApplicationDepartmentIDEditor1.AddNewItemClicked
        Me.Cursor = Cursors.WaitCursor
        Try
            Dim frm As New DepartmentForm
            frm.ShowDialog()
            frm.Dispose()
            ApplicationDepartmentIDEditor1.DataBind(Application)
        Catch ex As Exception
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub PositionEditor_AddNewItemClicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PositionEditor.AddNewItemClicked
        Me.Cursor = Cursors.WaitCursor
        Try
            Dim frm As New PositionForm
            frm.ShowDialog()
            frm.Dispose()
            PositionEditor.DataBind(Application)
        Catch ex As Exception
        End Try
        Me.Cursor = Cursors.Default
    End Sub

#End Region

End Class
