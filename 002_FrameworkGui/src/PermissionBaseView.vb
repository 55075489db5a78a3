' Base view for editing one permission record at a time, with an optional user saved after it.
' NotifyChange accepts permission and filter notifications by exact argument type. A permission is
' bound into each registered editor before PermissionChanged is raised. A filter is stored before
' FilterChanged is raised. Delete and the move methods fetch a neighbouring record by ID and load
' it through that same route. Save checks validity through the validation events, writes the
' permission and then the user, and shows errors in a message box.
Imports Common
Imports Database

Public Class PermissionBaseView : Inherits BaseView

#Region "Member Variables"
    ''' <summary>
    ''' Editors rebound by ChangePermission each time the current permission changes; derived views
    ''' add theirs through Editors.
    ''' </summary>
    Private m_Editors As List(Of IEditorControl)
    Private m_Permission As Common.Business.Permission = Nothing
    Private m_User As Common.Business.User = Nothing
    ''' <summary>
    ''' The latest validation outcome, shared by ValidatePermission and ValidateUser; the second
    ''' check replaces the first.
    ''' </summary>
    Private m_IsValid As Boolean
    ''' <summary>
    ''' Included in the save exception text; only derived views set it, through Errors.
    ''' </summary>
    Private m_Errors As String
    Private m_Filter As String
#End Region

#Region "Constructors"
    Public Sub New()
        ' An empty permission lets the navigation and delete methods read PermissionID before any
        ' record has been loaded.
        Me.m_Permission = New Common.Business.Permission
        m_Editors = New List(Of IEditorControl)()
        InitializeClass()
    End Sub
#End Region

#Region "Properties"
    <System.ComponentModel.Browsable(False)> _
    Protected ReadOnly Property Editors() As List(Of IEditorControl)
        Get
            Return m_Editors
        End Get
    End Property

    <System.ComponentModel.Browsable(False)> _
    Protected Property Permission() As Common.Business.Permission
        Get
            Return Me.m_Permission
        End Get
        Set(ByVal value As Common.Business.Permission)
            Me.m_Permission = value
        End Set
    End Property

    <System.ComponentModel.Browsable(False)> _
    Protected Property User() As Common.Business.User
        Get
            Return Me.m_User
        End Get
        Set(ByVal value As Common.Business.User)
            Me.m_User = value
        End Set
    End Property

    <System.ComponentModel.Browsable(False)> _
    Public Property IsValid() As Boolean
        Get
            Return Me.m_IsValid
        End Get
        Set(ByVal value As Boolean)
            Me.m_IsValid = value
        End Set
    End Property

    <System.ComponentModel.Browsable(False)> _
    Protected Property Filter() As String
        Get
            Return Me.m_Filter
        End Get
        Set(ByVal value As String)
            Me.m_Filter = value
        End Set
    End Property

    <System.ComponentModel.Browsable(False)> _
    Protected Property Errors() As String
        Get
            Return Me.m_Errors
        End Get
        Set(ByVal value As String)
            Me.m_Errors = value
        End Set
    End Property
#End Region

#Region "Events"
    Protected Event PermissionChanged As PermissionEventHandler
    Protected Event FilterChanged As EventHandler(Of FilterEventArgs)

    ''' <summary>
    ''' Handlers cancel to stop the save; this class subscribes none itself.
    ''' </summary>
    Protected Event PermissionValidating As EventHandler(Of System.ComponentModel.CancelEventArgs)
    Protected Event UserValidating As EventHandler(Of System.ComponentModel.CancelEventArgs)
#End Region

#Region "Base Implementation"

    Public Delegate Sub TaskDelegate()

    ''' <summary>
    ''' No behaviour here; subclasses override it to set themselves up.
    ''' </summary>
    Public Overridable Sub InitializeView()
    End Sub

#Region "On Change Permission"
    Private Sub ChangePermission(ByVal sender As Object, ByVal e As PermissionEventArgs)
        Me.m_Permission = e.Permission
        ' The Try around each binding keeps one editor's exception from skipping the rest of the
        ' loop and the PermissionChanged event.
        For Each editor As IEditorControl In Me.m_Editors
            Try
                editor.Databind(Me.m_Permission)
            Catch ex As Exception
            End Try
        Next
        ' Raised once every editor has been given the new permission.
        RaiseEvent PermissionChanged(sender, e)
    End Sub
#End Region

#Region "On Change User"
    Private Sub ChangeUser(ByVal sender As Object, ByVal e As UserEventArgs)
        Me.m_User = e.User
    End Sub
#End Region

#Region " On Change Filter"
    Private Sub ChangeFilter(ByVal sender As Object, ByVal e As FilterEventArgs)
        ' Updated first, so FilterChanged handlers already read the new value through Filter.
        Me.m_Filter = CType(e.Filter, String)
        RaiseEvent FilterChanged(sender, e)
    End Sub
#End Region

    Public Overrides Sub NotifyChange(ByVal sender As Object, ByVal e As ChangeEventArgs)
        ' The exact-type check means derived argument types, and unrelated ones, reach neither
        ' branch and are ignored.
        If e.ObjectEventArgs.GetType Is GetType(Common.PermissionEventArgs) Then
            ChangePermission(sender, CType(e.ObjectEventArgs, PermissionEventArgs))
        ElseIf e.ObjectEventArgs.GetType Is GetType(FilterEventArgs) Then
            ChangeFilter(sender, CType(e.ObjectEventArgs, FilterEventArgs))
        End If
    End Sub

    Public Overrides Sub [Delete]()
        If Me.Permission Is Nothing Then Return

        'ask if to delete
        If ConfirmDelete() = DialogResult.Yes Then
            Dim facade As New Database.PermissionFacade
            ' The deleted ID stays in Permission, so MoveToNext searches above it: after deleting
            ' ID 4 the query asks for IDs greater than 4.
            facade.DeletePermission(Me.Permission.PermissionID)

            MoveToNext()
        End If
    End Sub

    Private Function ConfirmDelete() As DialogResult
        Dim msg As String = "You are about to delete this permission from the database.  " & Environment.NewLine & "Are you sure that you want to do this?"
        Return MessageBox.Show(msg, "Delete", MessageBoxButtons.YesNo, MessageBoxIcon.Warning)
    End Function

    Public Overrides Sub MoveToNext()
        'requery for the next one
        Dim facade As New Database.PermissionFacade
        ' No ORDER BY is added, so the facade and database decide which higher-ID row comes first.
        Dim where As String = Database.Columns.Permission.PermissionIDColumn & ">" & Me.Permission.PermissionID.ToString
        Dim result As Common.Business.Permission = Nothing
        ' An empty list lands in the first catch. A new blank permission is then shown.
        Try
            result = facade.GetPermissionListWhere(where)(0)
        Catch ex As ArgumentOutOfRangeException
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Show Permission", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End Try
        If result Is Nothing Then
            result = New Common.Business.Permission
        End If
        ' A Nothing sender sends the loaded record through the same path as a notification, which
        ' rebinds editors and raises PermissionChanged.
        ChangePermission(Nothing, New PermissionEventArgs(result))
    End Sub

    Public Overrides Sub MoveToPrevious()
        'requery for the previous one
        Dim facade As New Database.PermissionFacade
        ' Descending order makes row 0 the nearest lower ID. From ID 4 with rows 1, 3 and 6, rows
        ' 3 and 1 match, and row 0 is 3.
        Dim where As String = Database.Columns.Permission.PermissionIDColumn & "<" & Me.Permission.PermissionID.ToString & " ORDER BY " & Database.Columns.Permission.PermissionIDColumn & " DESC"
        Dim result As Common.Business.Permission = Nothing
        ' One catch covers everything, so an empty list or any query error silently shows a blank
        ' permission.
        Try
            result = facade.GetPermissionListWhere(where)(0)
        Catch ex As Exception

        End Try
        If result Is Nothing Then
            result = New Common.Business.Permission
        End If
        ChangePermission(Nothing, New PermissionEventArgs(result))
    End Sub

    Public Overrides Sub Save()
        Try
            ' Validation failures and database errors both surface here as exceptions and become a
            ' message box.
            SavePermission()
        Catch exc As System.Exception
            MessageBox.Show(exc.Message, "Show Permission", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub SavePermission()
        If Me.m_Permission Is Nothing Then
            Return
        Else
            ValidatePermission()
            If Not Me.m_IsValid Then
                ' m_Errors is placed on the line after the fixed heading.
                Throw New Exception("An error occured while attempting to save information!" & Environment.NewLine & Me.m_Errors)
            End If
            Dim facade As New Database.PermissionFacade()
            ' An ID above zero updates the existing row. Otherwise the permission is inserted and
            ' the new ID is stored, so saving again updates it.
            If (Me.m_Permission.PermissionID > 0) Then
                facade.UpdatePermission(Me.m_Permission)
            Else
                Me.m_Permission.PermissionID = facade.InsertPermission(Me.m_Permission)
            End If

            ' The user is written only after the permission has been validated and stored.
            Me.SaveUser()
        End If
    End Sub
    Private Sub SaveUser()
        ' With no user attached, only the permission is saved.
        If Me.m_User Is Nothing Then
            Return
        Else
            ValidateUser()
            If Not Me.m_IsValid Then
                Throw New Exception("An error occured while attempting to save information!" & Environment.NewLine & Me.m_Errors)
            End If
            Dim facade As New Database.UserFacade()
            If (Me.m_User.UserID > 0) Then
                facade.UpdateUser(Me.m_User)
            Else
                Me.m_User.UserID = facade.InsertUser(Me.m_User)
            End If
        End If
    End Sub

    Private Sub ValidatePermission()
        ' Cancel starts as False, so the record stays valid unless a PermissionValidating or
        ' UserValidating handler cancels.
        Dim e As New System.ComponentModel.CancelEventArgs(False)
        RaiseEvent PermissionValidating(Me, e)
        If e.Cancel Then
            Me.m_IsValid = False
            Return
        End If
        Me.m_IsValid = True
    End Sub
    Private Sub ValidateUser()
        Dim e As New System.ComponentModel.CancelEventArgs(False)
        RaiseEvent UserValidating(Me, e)
        If e.Cancel Then
            Me.m_IsValid = False
            Return
        End If
        Me.m_IsValid = True
    End Sub
#End Region

End Class
