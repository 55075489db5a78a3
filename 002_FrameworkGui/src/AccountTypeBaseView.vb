' Provides a base view that edits account type records one at a time, with an optional linked
' account saved alongside. Change notifications routed through NotifyChange replace the current
' record and rebind every registered editor. Navigation, delete and save call the database
' facades, and navigation and delete feed the resulting record back through that same change path.
' Saving first raises a validating event that handlers can cancel, and the shared IsValid flag
' carries that outcome into the insert-or-update step. The account type is always written before
' the account, and the account is written only when one is set.
Imports System.ComponentModel 
Imports Framework.Data
Imports Common 
Imports Database

Public Class AccountTypeBaseView
    Inherits BaseView
#Region "Data"
    ''' <summary>
    ''' Filled through the protected Editors property; each entry is rebound whenever the current
    ''' account type changes.
    ''' </summary>
    Private m_Editors As List(Of IEditorControl)
    ''' <summary>
    ''' The constructor replaces this Nothing with a blank instance, so navigation always has an ID
    ''' to compare against; navigation also falls back to a blank instance when no neighbour is
    ''' found.
    ''' </summary>
    Private m_AccountType As Business.AccountType = Nothing
    Private m_Account As Business.Account = Nothing
    ''' <summary>
    ''' Both ValidateAccountType and ValidateAccount write this flag, so after a full save it holds
    ''' the result of whichever ran last.
    ''' </summary>
    Private m_IsValid As Boolean
    ''' <summary>
    ''' Appended to the exception text when validation fails; within this class only the Errors
    ''' property assigns it.
    ''' </summary>
    Private m_Errors As String
    Private m_Filter As String
#End Region
#Region "Constructor"
    Public Sub New()
        MyBase.New()
        m_AccountType = New Business.AccountType
        m_Editors = New List(Of IEditorControl)
        Me.InitializeClass()
    End Sub
#End Region
#Region "Public Properties"
    <Browsable(False)> _
    Protected ReadOnly Property Editors() As List(Of IEditorControl)
        Get
            Return m_Editors
        End Get
    End Property
    <Browsable(False)> _
    Protected Property AccountType() As Business.AccountType
        Get
            Return m_AccountType
        End Get
        Set(ByVal value As Business.AccountType)
            m_AccountType = value
        End Set
    End Property
    <Browsable(False)> _
    Protected Property Account() As Business.Account
        Get
            Return m_Account
        End Get
        Set(ByVal value As Business.Account)
            m_Account = value
        End Set
    End Property
    <Browsable(False)> _
    Public Property IsValid() As Boolean
        Get
            Return m_IsValid
        End Get
        Set(ByVal value As Boolean)
            m_IsValid = value
        End Set
    End Property
    <Browsable(False)> _
    Protected Property Filter() As String
        Get
            Return m_Filter
        End Get
        Set(ByVal value As String)
            m_Filter = value
        End Set
    End Property
    <Browsable(False)> _
    Protected Property Errors() As String
        Get
            Return m_Errors
        End Get
        Set(ByVal value As String)
            m_Errors = value
        End Set
    End Property
#End Region
#Region "EventHandlers"
    Protected Event AccountTypeChanged As Common.AccountTypeEventHandler
    Protected Event FilterChanged As EventHandler(Of FilterEventArgs)
    Protected Event AccountTypeValidating As EventHandler(Of CancelEventArgs)
    Protected Event AccountValidating As EventHandler(Of CancelEventArgs)
#End Region
#Region "Initialize"
    Public Overridable Sub InitializeView()
    End Sub
#End Region
#Region "Change"
    ''' <summary>
    ''' Makes the event's record current and then rebinds each editor. A failing Databind is ignored
    ''' so the remaining editors still bind. AccountTypeChanged is raised only after every editor
    ''' has been tried.
    ''' </summary>
    Private Sub ChangeAccountType(ByVal sender As Object, ByVal e As Common.AccountTypeEventArgs)
        m_AccountType = e.AccountType
        For Each ctrl As IEditorControl In m_Editors
            Try : ctrl.Databind(m_AccountType) : Catch ex As Exception : End Try
        Next

        RaiseEvent AccountTypeChanged(sender, e)
    End Sub
    Private Sub ChangeAccount(ByVal sender As Object, ByVal e As Common.AccountEventArgs)
        m_Account = e.Account
    End Sub
    Private Sub ChangeFilter(ByVal sender As Object, ByVal e As FilterEventArgs)
        m_Filter = e.Filter
        RaiseEvent FilterChanged(sender, e)
    End Sub
    ''' <summary>
    ''' Dispatches on the exact runtime type of the wrapped args, so a subclass of either args type
    ''' matches neither branch, and any other type is ignored.
    ''' </summary>
    Public Overrides Sub NotifyChange(ByVal sender As Object, ByVal e As ChangeEventArgs)
        If e.ObjectEventArgs.GetType Is GetType(Common.AccountTypeEventArgs) Then
            ChangeAccountType(sender, CType(e.ObjectEventArgs, Common.AccountTypeEventArgs))
        ElseIf e.ObjectEventArgs.GetType Is GetType(FilterEventArgs) Then
            ChangeFilter(sender, CType(e.ObjectEventArgs, FilterEventArgs))
        End If
    End Sub
#End Region
#Region "Task"
    Public Delegate Sub TaskDelegate()
#End Region
#Region "Delete"
    ''' <summary>
    ''' After a confirmed delete, MoveToNext still reads the deleted record's ID, so the view moves
    ''' to the next higher ID or shows a blank record.
    ''' </summary>
    Public Overrides Sub Delete()
        If AccountType Is Nothing Then Exit Sub
        If ConfirmDelete() = Windows.Forms.DialogResult.Yes Then
            Dim facade As New Database.AccountTypeFacade
            facade.DeleteAccountType(AccountType.AccountTypeID)
            Me.MoveToNext()
        End If
    End Sub
    Private Function ConfirmDelete() As DialogResult
        Dim message As String = _
        "You are about to delete this accounttype from the database.  " + Environment.NewLine + _
        "Are you sure that you want to do this?"
        Return MessageBox.Show(message, "Delete", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation)
    End Function
#End Region
#Region "Move"
    ''' <summary>
    ''' With ID 5, the filter is the ID column name followed by "&gt;5", and row 0 of the result
    ''' becomes current. No ORDER BY is added, so the facade's row order decides which higher ID
    ''' arrives first.
    ''' </summary>
    Public Overrides Sub MoveToNext()
        Dim facade As AccountTypeFacade = New AccountTypeFacade
        Dim where As String = Database.Columns.AccountType.AccountTypeIDColumn & _
            ">" & AccountType.AccountTypeID.ToString
        Dim record As Business.AccountType = Nothing
        Try
            ' An out-of-range index, as when no row matches, counts as "no next record" and leads
            ' to a blank record. Any other error is shown and leaves the current record in place.
            record = facade.GetAccountTypeListWhere(where)(0)
        Catch ex As ArgumentOutOfRangeException
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Show AccountType", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End Try
        If record Is Nothing Then record = New Business.AccountType
        Me.ChangeAccountType(Nothing, New Common.AccountTypeEventArgs(record))
    End Sub
    Public Overrides Sub MoveToPrevious()
        Dim facade As AccountTypeFacade = New AccountTypeFacade
        ' Sorting descending makes row 0 the nearest lower ID. For ID 5, the filter reads "<5
        ' ORDER BY" followed by the ID column and "DESC".
        Dim where As String = Database.Columns.AccountType.AccountTypeIDColumn & _
            "<" & AccountType.AccountTypeID.ToString & " ORDER BY " & Database.Columns.AccountType.AccountTypeIDColumn & " DESC"
        Dim record As Business.AccountType = Nothing
        Try
            ' Every failure here, including having no lower row, falls through to the blank record
            ' below without a message.
            record = facade.GetAccountTypeListWhere(where)(0)
        Catch ex As Exception

        End Try
        If record Is Nothing Then record = New Business.AccountType
        Me.ChangeAccountType(Nothing, New Common.AccountTypeEventArgs(record))
    End Sub
#End Region
#Region "Save"
    Public Overrides Sub Save()
        Try
            Me.SaveAccountType()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Show AccountType", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Validation runs before any database call, and a cancelled validation becomes an exception
    ''' that Save shows in a message box.
    ''' </summary>
    Private Sub SaveAccountType()
        If m_AccountType Is Nothing Then Exit Sub
        Me.ValidateAccountType()
        If m_IsValid = False Then
            Throw New Exception("An error occured while attempting to save information!" & _
                Environment.NewLine & m_Errors)
        Else
            Dim facade As New Database.AccountTypeFacade
            ' An ID above zero marks an existing row. Zero or a negative ID means insert, and
            ' storing the returned ID makes the next save an update.
            If m_AccountType.AccountTypeID > 0 Then
                facade.UpdateAccountType(m_AccountType)
            Else
                m_AccountType.AccountTypeID = facade.InsertAccountType(m_AccountType)
            End If
            ' Runs only after the account type was written, so a failing account validation still
            ' leaves the account type saved.
            Me.SaveAccount()
        End If
    End Sub
    Private Sub SaveAccount()
        If m_Account Is Nothing Then Exit Sub
        Me.ValidateAccount()
        If m_IsValid = False Then
            Throw New Exception("An error occured while attempting to save information!" & _
                Environment.NewLine & m_Errors)
        Else
            Dim facade As New Database.AccountFacade
            If m_Account.AccountID > 0 Then
                facade.UpdateAccount(m_Account)
            Else
                m_Account.AccountID = facade.InsertAccount(m_Account)
            End If
        End If
    End Sub
#End Region
#Region "Validate"
    ''' <summary>
    ''' Handlers set Cancel to reject the record. IsValid ends true only when no handler cancelled,
    ''' which includes the case of no handlers at all.
    ''' </summary>
    Private Sub ValidateAccountType()
        Dim ev As New CancelEventArgs(False)
        RaiseEvent AccountTypeValidating(Me, ev)
        m_IsValid = False
        If ev.Cancel = True Then Exit Sub
        m_IsValid = True
    End Sub
    Private Sub ValidateAccount()
        Dim ev As New CancelEventArgs(False)
        RaiseEvent AccountValidating(Me, ev)
        m_IsValid = False
        If ev.Cancel = True Then Exit Sub
        m_IsValid = True
    End Sub
#End Region

End Class
