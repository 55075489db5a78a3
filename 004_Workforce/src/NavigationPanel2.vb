' A navigation side panel for an MDI host. Each "New…" link opens a modal editor form for one kind
' of record. Each list link raises Change with a ChangeEventArgs that names a table, so the
' listener can switch views. NotifyChange forwards outside notifications through the same Change
' event, so subscribers get both kinds through one handler. Resizing keeps the bottom caption in
' step with the panel width.
Option Strict On
Imports Framework.Gui

Partial Friend NotInheritable Class NavigationPanel2
    Inherits MDIControl

    Public Sub New()
        MyBase.New()

        InitializeComponent()
    End Sub

#Region "Messages"
    ''' <summary>
    ''' Both delegates have the same signature. Change is typed by NavigationHandler and Modified by
    ''' ChangeHandler.
    ''' </summary>
    Public Delegate Sub NavigationHandler(ByVal sender As Object, ByVal e As ChangeEventArgs)
    Public Delegate Sub ChangeHandler(ByVal sender As Object, ByVal e As ChangeEventArgs)
    ''' <summary>
    ''' Shadows hides any inherited member named Change, so RaiseEvent in this class targets this
    ''' event.
    ''' </summary>
    Public Shadows Event Change As NavigationHandler
    Public Event Modified As ChangeHandler


    Private Delegate Sub RefreshHandler()
#End Region

#Region "Event Handlers"
    Private Sub Main_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Try
            ' Any exception during load is caught and discarded, so the panel still appears.
            RunWithWaitCursor()
        Catch ex As Exception
        End Try
    End Sub

    Friend Sub RunWithWaitCursor()
        ' The wait cursor is set before the Try block, and the Finally block always puts back the
        ' default cursor, even when an exception is caught.
        Cursor = Cursors.WaitCursor

        Try
        Catch ex As Exception
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' Passes the caller's sender and arguments to Change listeners unchanged, instead of using Me
    ''' as the sender the way the list links do.
    ''' </summary>
    Public Overrides Sub NotifyChange(ByVal sender As Object, ByVal e As ChangeEventArgs)
        RaiseEvent Change(sender, e)
    End Sub

#Region "Form Events"
    Private Sub Main_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        Try
            ' For a 200-pixel-wide panel the caption becomes 198 pixels wide. Any exception during
            ' resizing is ignored.
            BottomCaption.Width = Me.Width - 2
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' The dialog is modal, and any exception from creating or showing it is shown in a message
    ''' box.
    ''' </summary>
    Private Sub NewReferralLink_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles NewReferralLink.LinkClicked
        Try
            Dim fi As New ReferenceForm
            fi.ShowDialog()
            fi.Dispose()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    Private Sub NewPositionLink_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles NewPositionLink.LinkClicked
        Try
            ' Follows the same pattern as the referral link: the form is shown modally, disposed
            ' once it closes, and any error is shown in a message box.
            Dim fi As New PositionForm
            fi.ShowDialog()
            fi.Dispose()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    Private Sub NewLocationLink_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles NewLocationLink.LinkClicked
        Try
            Dim f As New LocationForm
            f.ShowDialog()
            f.Dispose()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    Private Sub NewDepartmentLink_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles NewDepartmentLink.LinkClicked
        Try
            Dim fi As New DepartmentForm
            fi.ShowDialog()
            fi.Dispose()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub NewAccountLink_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles NewAccountLink.LinkClicked
        Try
            Dim f As New AccountForm
            f.ShowDialog()
            f.Dispose()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub AccountsLink_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles AccountsLink.LinkClicked
        ' List links open no form. They only raise Change with the matching table, and the
        ' listener decides what to display.
        RaiseEvent Change(Me, New ChangeEventArgs(TableName.Accounts))
    End Sub

    Private Sub DepartmentsLink_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles DepartmentsLink.LinkClicked
        RaiseEvent Change(Me, New ChangeEventArgs(TableName.Departments))
    End Sub

    Private Sub LocationsLink_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LocationsLink.LinkClicked
        RaiseEvent Change(Me, New ChangeEventArgs(TableName.Locations))
    End Sub

    Private Sub PositionsLink_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles PositionsLink.LinkClicked
        RaiseEvent Change(Me, New ChangeEventArgs(TableName.Positions))
    End Sub

    Private Sub ReferralsLink_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles ReferralsLink.LinkClicked
        ' The Referrals link maps to TableName.References.
        RaiseEvent Change(Me, New ChangeEventArgs(TableName.References))
    End Sub
#End Region

End Class
