' Keeps one Role as the current record of a maintenance view and keeps the registered editor
' controls bound to it. NotifyChange sends role and filter payloads to handlers, which store the
' new value and raise protected events for the derived form. Navigation queries the role facade
' for the neighbouring ID and sends the result through the same change path, so the editors rebind
' after each move. Saving checks and writes the role, then checks and writes any attached User,
' with IsValid and Errors shared between the checks and the saves.
Option Explicit On
Option Strict On

Imports System.Windows.Forms
Imports System.ComponentModel
Imports Framework
Imports Common
Imports Common.Business
Imports Database

''' -----------------------------------------------------------------------------
''' <summary>
''' Encapsulates the logic behind maintaining a <see cref="Role">role</see>.  
''' This class is intended to be inherited from for human interface purposes 
''' (i.e.  a Form, WebPage, etc).
''' </summary>
''' -----------------------------------------------------------------------------
Public Class RoleBaseView
    Inherits BaseView

#Region " Private Members "

    ''' <summary>
    ''' Editors that are rebound on each role change. Derived views can add to this list through the
    ''' read-only Editors property, which returns this same list instance.
    ''' </summary>
    Private m_Editors As List(Of IEditorControl)
    ''' <summary>
    ''' The constructor replaces this with a blank Role, so navigation and Delete can read its ID
    ''' before any record is loaded.
    ''' </summary>
    Private m_Role As Role = Nothing
    ''' <summary>
    ''' Assigned through the User property. When it is set, it is saved after the role, and when it
    ''' is Nothing, saving ends with the role.
    ''' </summary>
    Private m_User As User = Nothing
    Private m_IsValid As Boolean
    ''' <summary>
    ''' Derived code sets this through Errors. It is appended after a newline to the exception
    ''' message when a validation pass is cancelled.
    ''' </summary>
    Private m_Errors As String
    Private m_Filter As String

#End Region

#Region " Public Interface "

    Public Sub New()
        MyBase.New()
        m_Role = New Role
        m_Editors = New List(Of IEditorControl)
        InitializeClass()
    End Sub

    Public Delegate Sub TaskDelegate()

#End Region

#Region " Protected Interface "

    <Browsable(False)> _
        Protected ReadOnly Property Editors() As List(Of IEditorControl)
        Get
            Return m_Editors
        End Get
    End Property

    <Browsable(False)> _
    Protected Property Role() As Role
        Get
            Return m_Role
        End Get
        Set(ByVal Value As Role)
            m_Role = Value
        End Set
    End Property

    <Browsable(False)> _
    Protected Property User() As User
        Get
            Return m_User
        End Get
        Set(ByVal Value As User)
            m_User = Value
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

#Region " Private Interface "
    Public Overridable Sub InitializeView()
    End Sub

    ''' <summary>
    ''' Replaces the current role, binds each editor to it, and then raises RoleChanged. If an
    ''' editor's Databind throws, that editor is skipped and the others still bind, and the event is
    ''' raised either way.
    ''' </summary>
    Private Sub ChangeRole(ByVal sender As Object, ByVal e As RoleEventArgs)
        m_Role = e.Role
        For Each editor As IEditorControl In m_Editors
            Try
                editor.Databind(m_Role)
            Catch ex As Exception
            End Try
        Next
        RaiseEvent RoleChanged(sender, e)
    End Sub
    
    Private Sub ChangeUser(ByVal sender As Object, ByVal e As UserEventArgs)
        m_User = e.User
    End Sub
    
    Private Sub ChangeFilter(ByVal sender As Object, ByVal e As FilterEventArgs)
        m_Filter = CType(e.Filter, String)
        RaiseEvent FilterChanged(sender, e)
    End Sub

    Public Overrides Sub NotifyChange(ByVal sender As Object, ByVal e As ChangeEventArgs)
        ' Exact type match: subclasses of these argument types, and any other payload, are
        ' ignored.
        If e.ObjectEventArgs.GetType Is GetType(RoleEventArgs) Then
            ChangeRole(sender, CType(e.ObjectEventArgs, RoleEventArgs))
        ElseIf e.ObjectEventArgs.GetType Is GetType(FilterEventArgs) Then
            ChangeFilter(sender, CType(e.ObjectEventArgs, FilterEventArgs))
        End If
    End Sub

    Public Overrides Sub Delete()
        If Role Is Nothing Then Exit Sub
        If ConfirmDelete() = Windows.Forms.DialogResult.Yes Then

            Dim rfacade As New RoleFacade()
            ' MoveToNext then reads the ID still held in m_Role. The view moves to the next higher
            ' role, or to a blank Role if the deleted one had the highest ID.
            rfacade.DeleteRole(m_Role.RoleID)

            MoveToNext()
        End If
    End Sub

    Private Function ConfirmDelete() As DialogResult
        Dim msg As String = "You are about to delete this role from the database.  " & Environment.NewLine & "Are you sure that you want to do this?"
        Return MessageBox.Show(msg, "Delete", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation)
    End Function

    ''' <summary>
    ''' Fetches roles with an ID above the current one and takes the first row returned. For ID
    ''' 3 the clause is the ID column followed by "&gt;3". If the list is empty, res stays
    ''' Nothing and a blank Role is shown, so the view never holds Nothing after a move. If the
    ''' query fails, the error is shown and the record kept.
    ''' </summary>
    Public Overrides Sub MoveToNext()
        Dim facade As New RoleFacade()
        Dim sqlClause As String = Columns.Role.RoleIDColumn & ">" & Role.RoleID.ToString
        Dim res As Role = Nothing
        Try
            ' The ArgumentOutOfRangeException catch must precede the general one. Otherwise an
            ' empty result would also show an error box and keep the old record.
            res = facade.GetRoleListWhere(sqlClause)(0)
        Catch nfe As ArgumentOutOfRangeException
        Catch nfe As System.Exception
            MessageBox.Show(nfe.Message, "Show Role", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End Try
        If res Is Nothing Then
            res = New Role()
        End If
        ChangeRole(Nothing, New RoleEventArgs(res))
    End Sub

    ''' <summary>
    ''' Unlike MoveToNext, any failure here, including a query error, gives a blank Role without a
    ''' message.
    ''' </summary>
    Public Overrides Sub MoveToPrevious()
        Dim facade As New RoleFacade()
        ' Descending order makes row 0 the nearest lower ID. For ID 3 the clause is the ID column,
        ' then "<3 ORDER BY", the ID column and DESC, so row 0 is 2 if it exists.
        Dim sqlClause As String = Columns.Role.RoleIDColumn & "<" & Role.RoleID.ToString & " ORDER BY " & Columns.Role.RoleIDColumn & " DESC"
        Dim res As Role = Nothing
        Try
            res = facade.GetRoleListWhere(sqlClause)(0)
        Catch nfe As System.Exception
        End Try
        If res Is Nothing Then
            res = New Role()
        End If
        ChangeRole(Nothing, New RoleEventArgs(res))
    End Sub

    ''' <summary>
    ''' Exceptions are shown to the user instead of propagating.
    ''' </summary>
    Public Overrides Sub Save()
        Try
            SaveRole()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Show Role", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    
    ''' <summary>
    ''' Does nothing without a role. A rejected role throws with Errors appended, and Save turns
    ''' that exception into a message box.
    ''' </summary>
    Private Sub SaveRole()
        If m_Role Is Nothing Then Return
        ValidateRole()
        If Not m_IsValid Then Throw New Exception("An error occured while attempting to save information!" & Environment.NewLine & m_Errors)
        Dim facade As New RoleFacade
        ' A positive ID updates the existing row. Otherwise the role is inserted and the returned
        ' ID is kept, so the next Save of the same object updates it instead of inserting it
        ' again.
        If m_Role.RoleID > 0 Then
            facade.UpdateRole(m_Role)
        Else
            m_Role.RoleID = facade.InsertRole(m_Role)
        End If
        ' Runs after the role is written, so a user that fails validation or writing throws with
        ' the role already stored.
        SaveUser()
    End Sub

    Private Sub SaveUser()
        If m_User Is Nothing Then Return
        ValidateUser()
        If Not m_IsValid Then Throw New Exception("An error occured while attempting to save information!" & Environment.NewLine & m_Errors)
        Dim facade As New UserFacade
        If m_User.UserID > 0 Then
            facade.UpdateUser(m_User)
        Else
            m_User.UserID = facade.InsertUser(m_User)
        End If
    End Sub

    ''' <summary>
    ''' Handlers reject by setting Cancel. IsValid is assigned after the event, so only the Cancel
    ''' flag decides it, and ValidateUser follows the same pattern through UserValidating.
    ''' </summary>
    Private Sub ValidateRole()
        Dim ce As New CancelEventArgs(False)
        RaiseEvent RoleValidating(Me, ce)
        m_IsValid = False
        If ce.Cancel Then Return
        m_IsValid = True
    End Sub

    Private Sub ValidateUser()
        Dim ce As New CancelEventArgs(False)
        RaiseEvent UserValidating(Me, ce)
        m_IsValid = False
        If ce.Cancel Then Return
        m_IsValid = True
    End Sub


#End Region

#Region " Events "

    ''' <summary>
    ''' Protected events for the derived form. The Changed events follow state updates, and the
    ''' Validating events let the form veto a save.
    ''' </summary>
    Protected Event RoleChanged As RoleEventHandler
    Protected Event FilterChanged As EventHandler(Of FilterEventArgs)
    Protected Event RoleValidating As EventHandler(Of CancelEventArgs)
    Protected Event UserValidating As EventHandler(Of CancelEventArgs)
#End Region

End Class
