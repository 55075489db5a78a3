' Provides a base view that holds one Account, plus optional Accrual and Annual records, and keeps
' a list of editor controls bound to that account. Change notifications arrive through
' NotifyChange, which replaces the account or filter and raises AccountChanged or FilterChanged
' for derived views. Navigation looks up the neighbouring AccountID through AccountFacade and
' pushes the result through the same ChangeAccount path, falling back to a blank Account. Save
' writes the account first, then the accrual, then the annual record. Each write is gated by a
' validating event whose handlers can cancel it, and the shared m_IsValid and m_Errors fields
' carry the outcome from each validate step to its save step.
Imports Framework.Gui.Editors
Imports Common
Imports Common.Business
Imports System.ComponentModel

''' <summary>
''' Carries any payload for NotifyChange, which dispatches on the payload's exact runtime type.
''' </summary>
Public Class ChangeEventArgs
    Inherits EventArgs
    Private m_Object As Object

    Public Sub New()
    End Sub

    Public Sub New(ByVal ObjectArgs As Object)
        m_Object = ObjectArgs
    End Sub

    Public Property ObjectEventArgs() As Object
        Get
            Return m_Object
        End Get
        Set(ByVal Value As Object)
            m_Object = Value
        End Set
    End Property
End Class


''' <summary>
''' Carries a filter value as Object; AccountBaseView casts it to String before storing it.
''' </summary>
Public Class FilterEventArgs
    Inherits EventArgs

    Private m_Filter As Object

    Public Sub New()
    End Sub

    Public Sub New(ByVal FilterSQL As Object)
        m_Filter = FilterSQL
    End Sub

    Public Property Filter() As Object
        Get
            Return m_Filter
        End Get
        Set(ByVal Value As Object)
            m_Filter = Value
        End Set
    End Property
End Class

#Region "AccountBaseView"
Public Class AccountBaseView
    Inherits BaseView

#Region "Declarations"
    ''' <summary>
    ''' Holds the editors that ChangeAccount rebinds to each new account; derived views fill it
    ''' through the Editors property.
    ''' </summary>
    Private m_Editors As List(Of IEditorControl)
    Private m_Account As Account = Nothing
    Private m_Accrual As Accrual = Nothing
    Private m_Annual As Annual = Nothing
    ''' <summary>
    ''' Written by each Validate method and read right after by the matching Save method, so it
    ''' reflects only the most recent validation.
    ''' </summary>
    Private m_IsValid As Boolean
    ''' <summary>
    ''' Appended to the exception message when validation is cancelled, so validating handlers can
    ''' set Errors to explain the cancel.
    ''' </summary>
    Private m_Errors As String
    Private m_Filter As String


    Protected Event AccountChanged As AccountEventHandler
    Protected Event FilterChanged As EventHandler(Of FilterEventArgs)
    ''' <summary>
    ''' Handlers set e.Cancel to True to block the save of the account and of the accrual and annual
    ''' records after it.
    ''' </summary>
    Protected Event AccountValidating As EventHandler(Of CancelEventArgs)
    Protected Event AccrualValidating As EventHandler(Of CancelEventArgs)
    Protected Event AnnualValidating As EventHandler(Of CancelEventArgs)
    Public Delegate Sub TaskDelegate()


#End Region

#Region "Constructor"

    Public Sub New()
        ' Starting with a new Account gives Delete and the move methods an account to work with
        ' before any change notification arrives.
        m_Account = New Account
        m_Editors = New List(Of IEditorControl)
        InitializeClass()
    End Sub

    Public Overridable Sub InitializeView()
    End Sub
#End Region

#Region "Properties"

    <Browsable(False)> _
    Protected ReadOnly Property Editors() As List(Of IEditorControl)
        Get
            Return m_Editors
        End Get
    End Property

    <Browsable(False)> _
    Protected Property Account() As Account
        Get
            Return m_Account
        End Get
        Set(ByVal Value As Account)
            m_Account = Value
        End Set
    End Property

    <Browsable(False)> _
    Protected Property Accrual() As Accrual
        Get
            Return m_Accrual
        End Get
        Set(ByVal Value As Accrual)
            m_Accrual = Value
        End Set
    End Property

    <Browsable(False)> _
    Protected Property Annual() As Annual
        Get
            Return m_Annual
        End Get
        Set(ByVal Value As Annual)
            m_Annual = Value
        End Set
    End Property

    <Browsable(False)> _
    Public Property IsValid() As Boolean
        Get
            Return m_IsValid
        End Get
        Set(ByVal Value As Boolean)
            m_IsValid = Value
        End Set
    End Property

    <Browsable(False)> _
    Protected Property Filter() As String
        Get
            Return m_Filter
        End Get
        Set(ByVal Value As String)
            m_Filter = Value
        End Set
    End Property

    <Browsable(False)> _
    Protected Property Errors() As String
        Get
            Return m_Errors
        End Get
        Set(ByVal Value As String)
            m_Errors = Value
        End Set
    End Property

#End Region

#Region "Event Handlers"

    ''' <summary>
    ''' Replaces the current account, rebinds every registered editor to it, then raises
    ''' AccountChanged. An editor whose Databind throws is skipped so the remaining editors still
    ''' bind, and AccountChanged is raised either way.
    ''' </summary>
    Private Sub ChangeAccount(ByVal sender As Object, ByVal e As AccountEventArgs)
        m_Account = e.Account
        For Each obj As IEditorControl In m_Editors
            Try
                obj.Databind(m_Account)
            Catch ex As Exception
            End Try
        Next
        RaiseEvent AccountChanged(sender, e)
    End Sub

    Private Sub ChangeAccrual(ByVal sender As Object, ByVal e As AccrualEventArgs)
        m_Accrual = e.Accrual
    End Sub

    Private Sub ChangeAnnual(ByVal sender As Object, ByVal e As AnnualEventArgs)
        m_Annual = e.Annual
    End Sub

    Private Sub ChangeFilter(ByVal sender As Object, ByVal e As FilterEventArgs)
        m_Filter = CType(e.Filter, String)
        RaiseEvent FilterChanged(sender, e)
    End Sub

    Public Overrides Sub NotifyChange(ByVal sender As Object, ByVal e As ChangeEventArgs)
        ' GetType Is compares exact types, so a subclass of AccountEventArgs or FilterEventArgs
        ' matches neither branch, and any other payload is ignored as well.
        If e.ObjectEventArgs.GetType Is GetType(AccountEventArgs) Then
            ChangeAccount(sender, CType(e.ObjectEventArgs, AccountEventArgs))
        ElseIf e.ObjectEventArgs.GetType Is GetType(FilterEventArgs) Then
            ChangeFilter(sender, CType(e.ObjectEventArgs, FilterEventArgs))
        End If
    End Sub

#End Region

#Region "Methods"

#Region "Delete Methods"

    Public Overrides Sub Delete()
        If Account Is Nothing Then Exit Sub

        ' After deletion the in-memory Account still holds the deleted ID, so MoveToNext lands on
        ' the next higher AccountID or on a blank account.
        If ConfirmDelete() = DialogResult.Yes Then
            Dim AccountFacade As Database.AccountFacade
            AccountFacade = New Database.AccountFacade
            AccountFacade.DeleteAccount(Account.AccountID)
            MoveToNext()
        End If
    End Sub

    Private Function ConfirmDelete() As DialogResult
        Dim Message As String
        Message = "You are about to delete this account from the database.  " + System.Environment.NewLine
        Message = Message & "Are you sure that you want to do this?"
        Return MessageBox.Show(Message, "Delete", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation)
    End Function

#End Region

#Region "Move Methods"

    Public Overrides Sub MoveToNext()
        Dim AccountFacade As New Database.AccountFacade
        Dim CurrentAccount As Account
        Dim Filter As String
        ' Builds a where-clause of the ID column followed by >7 for account 7; the first row
        ' returned becomes the current account.
        Filter = Database.Columns.Account.AccountIDColumn & ">" & Account.AccountID.ToString
        CurrentAccount = Nothing
        Try
            ' An ArgumentOutOfRangeException, as indexing an empty result raises, is ignored so
            ' the view falls back to a blank Account below; any other failure is shown and leaves
            ' the current account in place.
            CurrentAccount = AccountFacade.GetAccountListWhere(Filter)(0)
        Catch ex As ArgumentOutOfRangeException
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Show Account", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End Try

        If CurrentAccount Is Nothing Then CurrentAccount = New Account

        ' Passing Nothing as the sender sends the new account through the same rebind and
        ' AccountChanged path as an outside notification.
        ChangeAccount(Nothing, New AccountEventArgs(CurrentAccount))

    End Sub

    Public Overrides Sub MoveToPrevious()
        Dim AccountFacade As New Database.AccountFacade
        Dim CurrentAccount As Account
        Dim Filter As String
        ' ORDER BY DESC makes the first row the nearest lower ID. From account 7, with IDs 3 and 6
        ' below it, 6 is chosen. Here any failure, not only an empty result, quietly yields a
        ' blank Account.
        Filter = Database.Columns.Account.AccountIDColumn & "<" & Account.AccountID.ToString & " ORDER BY " & Database.Columns.Account.AccountIDColumn & " DESC"
        CurrentAccount = Nothing
        Try
            CurrentAccount = AccountFacade.GetAccountListWhere(Filter)(0)
        Catch ex As Exception
        End Try
        If CurrentAccount Is Nothing Then CurrentAccount = New Account
        ChangeAccount(Nothing, New AccountEventArgs(CurrentAccount))
    End Sub

#End Region

#Region "Save Methods"

    Public Overrides Sub Save()
        ' Every exception, a failed validation's included, is shown to the user and does not
        ' pass out of Save to the caller.
        Try
            SaveAccount()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Show Account", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub SaveAccount()
        If m_Account Is Nothing Then Exit Sub

        ' Validation runs before any write, so a cancel here stops the whole save with nothing
        ' written.
        ValidateAccount()

        If Not m_IsValid Then
            Throw New Exception("An error occured while attempting to save information!" + System.Environment.NewLine + m_Errors)
        Else
            Dim AccountFacade As Database.AccountFacade
            AccountFacade = New Database.AccountFacade

            ' A positive AccountID means the row exists. Otherwise the ID returned by the insert
            ' is stored back, so a second Save of the same account updates it instead of inserting
            ' it again.
            If m_Account.AccountID > 0 Then
                AccountFacade.UpdateAccount(m_Account)
            Else
                m_Account.AccountID = AccountFacade.InsertAccount(m_Account)
            End If

            ' The accrual and annual records are handled only after the account is written, so if
            ' their validation is cancelled, the account change is already stored when the
            ' exception reaches Save.
            SaveAccrual()
            SaveAnnual()
        End If
    End Sub

    Private Sub SaveAccrual()
        ' Nothing means no accrual is loaded, which skips both its validation and its save.
        If m_Accrual Is Nothing Then Exit Sub

        ValidateAccrual()

        If Not m_IsValid Then
            Throw New Exception("An error occured while attempting to save information!" + System.Environment.NewLine + m_Errors)
        Else
            Dim AccrualFacade As Database.AccrualFacade
            AccrualFacade = New Database.AccrualFacade

            If m_Accrual.AccrualID > 0 Then
                AccrualFacade.UpdateAccrual(m_Accrual)
            Else
                m_Accrual.AccrualID = AccrualFacade.InsertAccrual(m_Accrual)
            End If
        End If
    End Sub

    Private Sub SaveAnnual()
        If m_Annual Is Nothing Then Exit Sub

        ValidateAnnual()

        If Not m_IsValid Then
            Throw New Exception("An error occured while attempting to save information!" + System.Environment.NewLine + m_Errors)
        Else
            Dim AnnualFacade As Database.AnnualFacade
            AnnualFacade = New Database.AnnualFacade

            If m_Annual.AnnualID > 0 Then
                AnnualFacade.UpdateAnnual(m_Annual)
            Else
                m_Annual.AnnualID = AnnualFacade.InsertAnnual(m_Annual)
            End If
        End If
    End Sub

#Region "Validate Methods"

    Private Sub ValidateAccount()
        Dim e As New CancelEventArgs(False)
        RaiseEvent AccountValidating(Me, e)
        ' Leaves IsValid equal to Not e.Cancel; with no handlers attached, Cancel stays False and
        ' validation passes.
        m_IsValid = False
        If e.Cancel Then Return
        m_IsValid = True
    End Sub

    Private Sub ValidateAccrual()
        Dim e As New CancelEventArgs(False)
        RaiseEvent AccrualValidating(Me, e)
        m_IsValid = False
        If e.Cancel Then Return
        m_IsValid = True
    End Sub

    Private Sub ValidateAnnual()
        Dim e As New CancelEventArgs(False)
        RaiseEvent AnnualValidating(Me, e)
        m_IsValid = False
        If e.Cancel Then Return
        m_IsValid = True
    End Sub
#End Region

#End Region

#End Region

End Class
#End Region
