' Keeps the current Login record for a form and keeps its editor controls in step with it.
' NotifyChange sends a LoginEventArgs to ChangeLogin, which stores the record, rebinds each
' registered editor and raises LoginChanged, and sends a FilterEventArgs to ChangeFilter.
' MoveToNext and MoveToPrevious fetch the neighbouring LoginID through LoginFacade and pass it to
' ChangeLogin, while Delete removes the row and then calls MoveToNext. Save raises LoginValidating
' and then either updates or inserts the record.
Imports System.ComponentModel
Imports Database
Imports Common
Imports Common.Business

Public Class LoginBaseView
    Inherits BaseView
 
    Sub New()
        MyBase.New()
        ' A blank Login exists before InitializeClass runs, so navigation can read Login.LoginID
        ' from the start.
        m_Login = New Login
        m_Editors = New List(Of IEditorControl)
        Call InitializeClass()
    End Sub

    Public Delegate Sub TaskDelegate()

    <Browsable(False)> Protected ReadOnly Property Editors() As List(Of IEditorControl)
        Get
            Return m_Editors
        End Get
    End Property

    <Browsable(False)> Protected Property Login() As Login
        Get
            Return m_Login
        End Get
        Set(ByVal Value As Login)
            m_Login = Value
        End Set
    End Property

    <Browsable(False)> Public Property IsValid() As Boolean
        Get
            Return m_IsValid
        End Get
        Set(ByVal Value As Boolean)
            m_IsValid = Value
        End Set
    End Property

    <Browsable(False)> Protected Property Filter() As String
        Get
            Return m_Filter
        End Get
        Set(ByVal Value As String)
            m_Filter = Value
        End Set
    End Property

    <Browsable(False)> Protected Property Errors() As String
        Get
            Return m_Errors
        End Get
        Set(ByVal Value As String)
            m_Errors = Value
        End Set
    End Property

    Public Overridable Sub InitializeView()

    End Sub

    Private Sub ChangeLogin(ByVal sender As Object, ByVal e As LoginEventArgs)
        m_Login = e.Login

        ' Notify editor controls
        Dim editor As IEditorControl
        For Each editor In m_Editors
            ' A failing editor is skipped so the others still bind and LoginChanged still fires;
            ' the sender passed on is Nothing when navigation made the change.
            Try
                editor.Databind(m_Login)
            Catch ex As Exception
            End Try
        Next

        ' Notify forms, users...
        RaiseEvent LoginChanged(sender, e)
    End Sub

    Private Sub ChangeFilter(ByVal sender As Object, ByVal e As FilterEventArgs)
        m_Filter = e.Filter

        ' Notify forms, users...
        RaiseEvent FilterChanged(sender, e)
    End Sub

    Public Overrides Sub NotifyChange(ByVal sender As Object, ByVal e As ChangeEventArgs)
        ' Only these exact runtime types are handled; derived argument classes and every other
        ' type fall through without effect.
        If e.ObjectEventArgs.GetType Is GetType(LoginEventArgs) Then
            ChangeLogin(sender, DirectCast(e.ObjectEventArgs, LoginEventArgs))
        ElseIf e.ObjectEventArgs.GetType Is GetType(FilterEventArgs) Then
            ChangeFilter(sender, DirectCast(e.ObjectEventArgs, FilterEventArgs))
        End If

    End Sub

    Public Overrides Sub Delete()
        If Login Is Nothing Then Return
        If ConfirmDelete() = DialogResult.Yes Then
            Dim facade As New LoginFacade
            facade.DeleteLogin(Login.LoginID)
            ' m_Login still holds the deleted row, so its LoginID is the lower bound; with no
            ' higher ID left, a blank Login is shown.
            MoveToNext()
        End If
    End Sub

    Private Function ConfirmDelete() As DialogResult
        Dim message As String = _
            "You are about to delete this login from the database.  " & Environment.NewLine & _
            "Are you sure that you want to do this?"
        Return MessageBox.Show(message, "Delete", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation)
    End Function

    Public Overrides Sub MoveToNext()
        Dim facade As New LoginFacade
        Dim data As Login
        ' With LoginID 7 this yields the ID column name followed by >7; Login must be set, as its
        ' ID is read outside the Try.
        Dim criteria As String = Columns.Login.LoginIDColumn & ">" & Login.LoginID.ToString()

        data = Nothing
        Try
            ' An empty result throws on index 0, is swallowed and leaves a blank Login; any other
            ' error is shown and the current record kept.
            data = facade.GetLoginListWhere(criteria)(0)
        Catch ex As ArgumentOutOfRangeException
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Show Login", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End Try

        If data Is Nothing Then
            data = New Login
        End If
        ChangeLogin(Nothing, New LoginEventArgs(data))
    End Sub

    Public Overrides Sub MoveToPrevious()
        Dim facade As New LoginFacade
        Dim data As Login
        ' Descending order makes element 0 the nearest lower ID: from 7 with rows 2, 6 and 8, it
        ' returns 6 then 2 and shows 6.
        Dim criteria As String = Columns.Login.LoginIDColumn & "<" & Login.LoginID.ToString() & " ORDER BY " & Columns.Login.LoginIDColumn & " DESC"

        data = Nothing
        Try
            ' Every exception here, facade errors included, yields a blank Login with no message.
            data = facade.GetLoginListWhere(criteria)(0)
        Catch ex As Exception
        End Try

        If data Is Nothing Then
            data = New Login
        End If
        ChangeLogin(Nothing, New LoginEventArgs(data))
    End Sub

    ''' <summary>
    ''' Every error gets a message box, so no exception reaches the caller.
    ''' </summary>
    Public Overrides Sub Save()
        Try
            SaveLogin()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Show Login", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub SaveLogin()
        If m_Login Is Nothing Then Return

        ValidateLogin()
        If m_IsValid = False Then
            ' m_Errors is appended after a line break; Save catches this exception and shows the
            ' text.
            Throw New Exception("An error occured while attempting to save information!" & _
                Environment.NewLine & Me.m_Errors)
        End If

        Dim facade As New LoginFacade
        ' A positive LoginID updates; zero or below inserts and keeps the returned key, so saving
        ' the same object again updates it.
        If m_Login.LoginID > 0 Then
            facade.UpdateLogin(m_Login)
        Else
            m_Login.LoginID = facade.InsertLogin(m_Login)
        End If
    End Sub

    Private Sub ValidateLogin()
        Dim e As New CancelEventArgs(False)
        ' Raised before the reset, so any IsValid value a handler writes is overwritten; with no
        ' handlers attached, the login counts as valid.
        RaiseEvent LoginValidating(Me, e)
        ' Cancel leaves m_IsValid False. Only an uncancelled event sets it to True.
        m_IsValid = False
        If e.Cancel Then Return
        m_IsValid = True

    End Sub

    Private m_Editors As List(Of IEditorControl)
    Private m_Login As Login = Nothing
    Private m_IsValid As Boolean
    Private m_Errors As String
    Private m_Filter As String

    Protected Event LoginChanged As LoginEventHandler
    Protected Event FilterChanged As EventHandler(Of FilterEventArgs)
    Protected Event LoginValidating As EventHandler(Of CancelEventArgs)
End Class
