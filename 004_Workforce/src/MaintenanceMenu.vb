''' <summary>
''' Menu panel that performs no navigation itself. Each button or menu item raises SelectionChanged with a
''' TableName, and the subscriber decides what to open.
''' </summary>
Friend NotInheritable Class MaintenanceMenu

#Region " Public Events "

    ''' <summary>
    ''' Subscribers must match this signature; the ChangeEventArgs they receive carries the
    ''' TableName that the clicked control maps to.
    ''' </summary>
    Friend Delegate Sub SelectionChangedHandler(ByVal sender As Object, ByVal e As Framework.Gui.ChangeEventArgs)

    ''' <summary>
    ''' The event is Friend, so only code in the same assembly can subscribe; if nothing has
    ''' subscribed, RaiseEvent does nothing and a click has no visible effect.
    ''' </summary>
    Friend Event SelectionChanged As SelectionChangedHandler

#End Region

    ''' <summary>
    ''' InitializeComponent assigns the designer's WithEvents controls, and only then do the Handles
    ''' clauses below start receiving their events.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub


#Region " Button Handlers "

    ''' <summary>
    ''' Every handler passes Me as sender, not the clicked control, so a subscriber tells the
    ''' selections apart only by the TableName in the event args.
    ''' </summary>
    Private Sub OnViewLogs(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChangeLogButton.Click
        RaiseEvent SelectionChanged(Me, New Framework.Gui.ChangeEventArgs(TableName.Logs))
    End Sub

    Private Sub OnViewAnnuals(ByVal sender As Object, ByVal e As System.EventArgs) Handles AnnualsButton.Click
        RaiseEvent SelectionChanged(Me, New Framework.Gui.ChangeEventArgs(TableName.Annuals))
    End Sub

    Private Sub OnViewUsers(ByVal sender As Object, ByVal e As System.EventArgs) Handles UsersButton.Click
        RaiseEvent SelectionChanged(Me, New Framework.Gui.ChangeEventArgs(TableName.Users))
    End Sub

    Private Sub OnViewDocuments(ByVal sender As Object, ByVal e As System.EventArgs) Handles DocumentsButton.Click
        RaiseEvent SelectionChanged(Me, New Framework.Gui.ChangeEventArgs(TableName.Documents))
    End Sub

    Private Sub OnViewLogins(ByVal sender As Object, ByVal e As System.EventArgs) Handles LoginsButton.Click
        RaiseEvent SelectionChanged(Me, New Framework.Gui.ChangeEventArgs(TableName.Logins))
    End Sub

    Private Sub OnViewLocations(ByVal sender As Object, ByVal e As System.EventArgs) Handles LocationsButton.Click
        RaiseEvent SelectionChanged(Me, New Framework.Gui.ChangeEventArgs(TableName.Locations))
    End Sub

    Private Sub OnViewCountries(ByVal sender As Object, ByVal e As System.EventArgs) Handles CountriesButton.Click
        RaiseEvent SelectionChanged(Me, New Framework.Gui.ChangeEventArgs(TableName.Countries))
    End Sub

    Private Sub OnViewCities(ByVal sender As Object, ByVal e As System.EventArgs) Handles CitiesButton.Click
        RaiseEvent SelectionChanged(Me, New Framework.Gui.ChangeEventArgs(TableName.Cities))
    End Sub

    Private Sub OnViewCounties(ByVal sender As Object, ByVal e As System.EventArgs) Handles CountiesButton.Click
        RaiseEvent SelectionChanged(Me, New Framework.Gui.ChangeEventArgs(TableName.Counties))
    End Sub

    Private Sub OnViewAccounts(ByVal sender As Object, ByVal e As System.EventArgs)
        RaiseEvent SelectionChanged(Me, New Framework.Gui.ChangeEventArgs(TableName.Accounts))
    End Sub

    Private Sub OnViewAccountTypes(ByVal sender As Object, ByVal e As System.EventArgs)
        RaiseEvent SelectionChanged(Me, New Framework.Gui.ChangeEventArgs(TableName.AccountTypes))
    End Sub

    Private Sub OnViewCategories(ByVal sender As Object, ByVal e As System.EventArgs) Handles CategoryItem.Click
        RaiseEvent SelectionChanged(Me, New Framework.Gui.ChangeEventArgs(TableName.Categories))
    End Sub

    Private Sub OnViewCategoryTypes(ByVal sender As Object, ByVal e As System.EventArgs)
        RaiseEvent SelectionChanged(Me, New Framework.Gui.ChangeEventArgs(TableName.CategoryTypes))
    End Sub

    Private Sub OnViewDocumentTypes(ByVal sender As Object, ByVal e As System.EventArgs) Handles DocumentTypesItem.Click
        RaiseEvent SelectionChanged(Me, New Framework.Gui.ChangeEventArgs(TableName.DocumentTypes))
    End Sub

    Private Sub OnViewGenderTypes(ByVal sender As Object, ByVal e As System.EventArgs) Handles GenderTypesItem.Click
        RaiseEvent SelectionChanged(Me, New Framework.Gui.ChangeEventArgs(TableName.GenderTypes))
    End Sub

    Private Sub OnViewMobilityTypes(ByVal sender As Object, ByVal e As System.EventArgs) Handles MobilityTypesItem.Click
        RaiseEvent SelectionChanged(Me, New Framework.Gui.ChangeEventArgs(TableName.MobilityTypes))
    End Sub

    Private Sub OnViewReviews(ByVal sender As Object, ByVal e As System.EventArgs)
        RaiseEvent SelectionChanged(Me, New Framework.Gui.ChangeEventArgs(TableName.Reviews))
    End Sub

    Private Sub OnViewReviewTypes(ByVal sender As Object, ByVal e As System.EventArgs) Handles TypesItem.Click
        RaiseEvent SelectionChanged(Me, New Framework.Gui.ChangeEventArgs(TableName.ReviewTypes))
    End Sub

    Private Sub OnViewStatusTypes(ByVal sender As Object, ByVal e As System.EventArgs)
        RaiseEvent SelectionChanged(Me, New Framework.Gui.ChangeEventArgs(TableName.StatusTypes))
    End Sub

    Private Sub OnViewVeteranTypes(ByVal sender As Object, ByVal e As System.EventArgs) Handles VeteranTypesItem.Click
        RaiseEvent SelectionChanged(Me, New Framework.Gui.ChangeEventArgs(TableName.VeteranTypes))
    End Sub

    Private Sub OnViewReferences(ByVal sender As Object, ByVal e As System.EventArgs) Handles ReferencesItem.Click
        RaiseEvent SelectionChanged(Me, New Framework.Gui.ChangeEventArgs(TableName.References))
    End Sub

    ''' <summary>
    ''' Resets the Taken amount on matching accruals, but only after the user confirms; unlike the
    ''' view handlers, it writes to the database directly and raises no SelectionChanged event.
    ''' </summary>
    Private Sub OnResetAccruals(ByVal sender As Object, ByVal e As System.EventArgs) Handles ResetAccrualsItem.Click

        Try
            ' Any answer other than Yes ends the reset with nothing changed, including the Abort
            ' value that ShowConfirmationAnnual returns when its dialog fails.
            Dim result As System.Windows.Forms.DialogResult = Me.ShowConfirmationAnnual
            If (result <> Windows.Forms.DialogResult.Yes) Then
                Return
            End If

            Dim facade As New Database.AccrualFacade
            ' Every accrual is loaded and then filtered in memory, so the number of update calls
            ' equals the number of matching rows.
            Dim items As List(Of Common.Business.Accrual) = facade.GetAllAccruals
            For Each item As Common.Business.Accrual In items
                ' An accrual whose Account is Nothing throws here, and the Catch below stops the
                ' loop, so rows updated before it stay reset and later rows keep their values.
                If (item.Account.AccountTypeID = 13) Then
                    ' An accrual with Taken 12.5 and AccountTypeID 13 is saved with Taken 0.0,
                    ' while other fields keep the values read from GetAllAccruals.
                    item.Taken = 0.0
                    ' Each row is saved by its own call, so an exception here also leaves earlier
                    ' rows saved and later rows untouched.
                    facade.UpdateAccrual(item)
                End If
            Next
            System.Windows.Forms.MessageBox.Show(Common.Message.UpdateComplete, Common.Message.ResetAnnualTitle, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Information)
        Catch ex As Exception
            ' Any exception, from loading, updating or the confirmation step, ends here as a
            ' single error box showing its message.
            System.Windows.Forms.MessageBox.Show(ex.Message, Common.Message.ResetAnnualTitle, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
        End Try
    End Sub

    Private Function ShowConfirmationAnnual() As System.Windows.Forms.DialogResult

        ' Abort is the fallback result, so if showing the message box throws, the empty Catch
        ' leaves Abort in place and the caller treats it as not confirmed.
        Dim result As DialogResult = Windows.Forms.DialogResult.Abort
        Try

            ' The prompt has two lines, with DataAction2 on the first line and DataAction1 on the
            ' second.
            Dim message As String = Common.Message.DataAction2
            message += System.Environment.NewLine
            message += Common.Message.DataAction1
            result = System.Windows.Forms.MessageBox.Show(message, Common.Message.ResetAnnualTitle, System.Windows.Forms.MessageBoxButtons.YesNo, System.Windows.Forms.MessageBoxIcon.Question)

        Catch ex As Exception
        End Try

        Return result

    End Function

    ''' <summary>
    ''' This runs without a confirmation prompt. Every log returned is deleted by ID, one call at a
    ''' time. If a call fails partway, the logs already deleted stay deleted and an error message appears.
    ''' </summary>
    Private Sub OnResetLogs(ByVal sender As Object, ByVal e As System.EventArgs) Handles ResetLogItem.Click

        Try

            ' Logs are read once into a list before any deletion, so logs written during the loop
            ' are not deleted.
            Dim facade As New Database.LogFacade
            Dim items As List(Of Common.Business.Log) = facade.GetAllLogs
            For Each item As Common.Business.Log In items
                facade.DeleteLog(item.LogID)
            Next
            ' The success caption is "Resource Update - " followed by
            ' Framework.Message.InformationDialogCaption, while the error caption below is only
            ' "Resource Update".
            System.Windows.Forms.MessageBox.Show(Common.Message.UpdateComplete, "Resource Update" & " - " & Framework.Message.InformationDialogCaption, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Information)
        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show(ex.Message, "Resource Update", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
        End Try
    End Sub

#End Region

#Region " Codes "

    ''' <summary>
    ''' A click on EthnicItem maps to TableName.Codes; the subscriber, not this class, decides what
    ''' that table shows.
    ''' </summary>
    Private Sub OnCodes(ByVal sender As Object, ByVal e As System.EventArgs) Handles EthnicItem.Click
        RaiseEvent SelectionChanged(Me, New Framework.Gui.ChangeEventArgs(TableName.Codes))
    End Sub

    Private Sub OnViewLaborers(ByVal sender As Object, ByVal e As System.EventArgs) Handles LaborItem.Click
        RaiseEvent SelectionChanged(Me, New Framework.Gui.ChangeEventArgs(TableName.Laborers))
    End Sub

#End Region

#Region " Mouse Events "

    ''' <summary>
    ''' Hovering expands the list button without a click; nothing in this class sets Expanded back
    ''' to False.
    ''' </summary>
    Private Sub OnMouseEnterList(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListButton.MouseEnter
        Me.ListButton.Expanded = True
    End Sub

    ''' <summary>
    ''' The reset button expands on hover in the same way, giving access to the reset items without
    ''' a click.
    ''' </summary>
    Private Sub OnMouseEnterReset(ByVal sender As Object, ByVal e As System.EventArgs) Handles ResetButton.MouseEnter
        Me.ResetButton.Expanded = True
    End Sub

#End Region

End Class
