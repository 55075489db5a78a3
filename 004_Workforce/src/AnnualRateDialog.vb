' A dialog for setting one annual value on every Annual record of a chosen account. The account
' editor is bound on load, and each selection change stores the picked Account in _account. Apply
' reads that field, fetches the account's Annual records, and writes numAnnual's value to each one
' under a cancellable progress form. The dialog then closes with OK.
Imports Common.Business
Imports Database

Friend Class AnnualRateDialog

#Region "    Instance Fields    Private Fields"
    ''' <summary>
    ''' This field is Nothing until the editor raises SelectedValueChanged, and Apply does nothing
    ''' while it is Nothing.
    ''' </summary>
    Private _account As Account = Nothing
#End Region

#Region " Constructors "
    Public Sub New()
        InitializeComponent()
    End Sub
#End Region

#Region " Form Events "

    'Reload Data
    Private Sub UpdateAnnualForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' A binding failure is shown as a message instead of being thrown, so the dialog still
            ' opens.
            AccountIDEditor1.DataBind()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Load Accounts", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
#End Region

    Private Sub btnApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnApply.Click
        Me.Cursor = Cursors.WaitCursor
        Dim pg As Framework.Reports.ProgressForm = Nothing
        Dim annual As Annual
        Try
            ' These early returns leave DialogResult unset, so the dialog stays open, and Finally
            ' still restores the cursor.
            If _account Is Nothing Then Return
            If _account.AccountID <= 0 Then Return
            Dim facade As New AnnualFacade
            ' For example, AccountID 5 gives the filter "<AccountID column> = 5".
            Dim cri As String = Columns.Annual.AccountID & " = " & _account.AccountID.ToString
            Dim nbrOfUpdated As Int32 = 0
            pg = New Framework.Reports.ProgressForm("Modifying Annual ...")
            pg.Show()
            pg.ShowStatus("Retrieving Annual(s) ...", False)
            Dim annuals As List(Of Annual) = facade.GetAnnualListWhere(cri)
            pg.ProgressIndicator.Maximum = annuals.Count
            pg.ProgressIndicator.Value = 0
            pg.ShowStatus("Loading Annual(s) by " & _account.Name & "...", False)
            For Each annual In annuals
                ' On cancel, records already updated stay saved, and the dialog still returns OK.
                If pg.IsCancelRequested() Then Exit For
                annual.Value = numAnnual.Value
                facade.UpdateAnnual(annual)
                nbrOfUpdated += 1
                pg.ProgressIndicator.Value = nbrOfUpdated
                Me.Refresh()
                ' DoEvents lets the progress form handle its cancel request between updates.
                System.Windows.Forms.Application.DoEvents()
            Next
            pg.Hide()
            pg.Close()
            Me.Refresh()
            System.Windows.Forms.Application.DoEvents()
            Me.DialogResult = Windows.Forms.DialogResult.OK
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Modify Annual", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' Records updated before the failure are kept, and the dialog stays open.
            Return
        Finally
            If pg IsNot Nothing Then pg.Dispose()
            pg = Nothing
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Function GetID() As Int32
        Dim facade As New Database.AccountFacade
        Try
            ' If there are no accounts or the call throws, the error is swallowed and the Function
            ' returns 0.
            Return facade.GetAllAccounts()(0).AccountID
        Catch ex As Exception
        End Try
    End Function

    Private Sub AccountIDEditor1_AddNewItemClicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles AccountIDEditor1.AddNewItemClicked
        MessageBox.Show("Temporarily disabled. Please contact Manager!", "Add Account", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Return
    End Sub

    Private Sub AccountIDEditor1_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles AccountIDEditor1.SelectedValueChanged
        Try
            Dim cbo As ComboBox = CType(sender, ComboBox)
            ' If the cast fails, _account keeps its previous selection.
            _account = CType(cbo.SelectedItem, Account)
        Catch ex As Exception
        End Try
    End Sub

End Class
