' Base form view for editing one Grant record at a time on top of BaseView. NotifyChange routes
' Grant and filter change arguments to private handlers. A new grant becomes current, is bound
' into every registered editor, and GrantChanged is raised. MoveToNext and MoveToPrevious fetch
' the neighbouring ID through the Grant facade and feed it back through the same handler, and a
' confirmed Delete ends with MoveToNext. Save validates through the GrantValidating event before
' inserting or updating.
Imports Common.Business
Imports Common
Imports Framework.GuiInterface
Imports System.Windows.Forms
Imports System.ComponentModel

Public Class GrantBaseView
    Inherits BaseView

    Public Delegate Sub TaskDelegate()

    Private m_Editors As List(Of IEditorControl)
    ''' <summary>
    ''' The constructor sets this to a new blank Grant, so navigation has a current ID before any
    ''' notification arrives.
    ''' </summary>
    Private m_Grant As Grant = Nothing
    ''' <summary>
    ''' Set by ValidateGrant on each save attempt.
    ''' </summary>
    Private m_IsValid As Boolean
    Private m_Errors As String
    Private m_Filter As String

    Sub New()
        MyBase.New()
        Me.m_Grant = New Grant
        Me.m_Editors = New List(Of IEditorControl)
        Me.InitializeClass()
    End Sub

#Region " Event(s) "

    ''' <summary>
    ''' Raised after the editors are rebound.
    ''' </summary>
    Protected Event GrantChanged As GrantEventHandler
    Protected Event FilterChanged As EventHandler(Of FilterEventArgs)

    ''' <summary>
    ''' Handlers block a save by setting Cancel.
    ''' </summary>
    Protected Event GrantValidating As EventHandler(Of CancelEventArgs)

#End Region

#Region " Public MemberVariables(s) "

    <Browsable(False)> _
    Protected ReadOnly Property Editors() As List(Of IEditorControl)
        Get
            Return Me.m_Editors
        End Get
    End Property

    <Browsable(False)> _
    Protected Property Grant() As Grant
        Get
            Return Me.m_Grant
        End Get
        Set(ByVal value As Grant)
            Me.m_Grant = value
        End Set
    End Property

    <Browsable(False)> _
    Public Property IsValid() As Boolean
        Get
            Return Me.m_IsValid
        End Get
        Set(ByVal value As Boolean)
            Me.m_IsValid = value
        End Set
    End Property

    <Browsable(False)> _
    Protected Property Filter() As String
        Get
            Return Me.m_Filter
        End Get
        Set(ByVal value As String)
            Me.m_Filter = value
        End Set
    End Property

    <Browsable(False)> _
    Protected Property Errors() As String
        Get
            Return Me.m_Errors
        End Get
        Set(ByVal value As String)
            Me.m_Errors = value
        End Set
    End Property

#End Region

#Region " Public Method(s) "

    Public Overridable Sub InitializeView()

    End Sub

    Private Sub ChangeGrant(ByVal sender As Object, ByVal e As GrantEventArgs)
        Me.m_Grant = e.Grant
        ' An exception from one editor is swallowed so the remaining editors still get the grant.
        For Each editor As IEditorControl In Me.m_Editors
            Try
                editor.Databind(Me.m_Grant)
            Catch ex As Exception

            End Try
        Next

        RaiseEvent GrantChanged(sender, e)
    End Sub

    Private Sub ChangeFilter(ByVal sender As Object, ByVal e As FilterEventArgs)
        Me.m_Filter = CStr(e.Filter)
        RaiseEvent FilterChanged(sender, e)
    End Sub

#End Region

#Region " Overrides Public Method(s) "

    Public Overrides Sub NotifyChange(ByVal sender As Object, ByVal e As ChangeEventArgs)
        ' Only the exact runtime type matches, so subclasses and other argument types are ignored.
        ' ObjectEventArgs must not be Nothing.
        If e.ObjectEventArgs.GetType Is GetType(GrantEventArgs) Then
            Me.ChangeGrant(sender, CType(e.ObjectEventArgs, GrantEventArgs))
        ElseIf e.ObjectEventArgs.GetType Is GetType(FilterEventArgs) Then
            Me.ChangeFilter(sender, CType(e.ObjectEventArgs, FilterEventArgs))
        End If
    End Sub

    Public Overrides Sub Delete()
        ' With no current grant there is nothing to delete, and no prompt is shown.
        If Me.Grant Is Nothing Then Return

        If Me.ConfirmDelete = Windows.Forms.DialogResult.Yes Then
            Dim grantFacade As New Database.GrantFacade
            grantFacade.DeleteGrant(Me.Grant.GrantID)

            ' Afterwards the view shows the next higher ID, or a blank grant if none exists.
            Me.MoveToNext()
        End If
    End Sub

    Private Function ConfirmDelete() As DialogResult
        Dim message As String

        message = "You are about to delete this grant from the database.  " & _
             Environment.NewLine & _
             "Are you sure that you want to do this?"

        Return MessageBox.Show(message, "Delete", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation)
    End Function

    Public Overrides Sub MoveToNext()
        Dim grantFacade As Database.GrantFacade
        Dim where As String
        Dim grant As Grant

        grantFacade = New Database.GrantFacade
        ' Example: current GrantID 12 gives a condition ending in >12. Any exception, including an
        ' empty result at index 0, yields a new blank grant instead.
        where = Database.Columns.Grant.GrantIDColumn & ">" & Me.Grant.GrantID.ToString
        grant = Nothing
        Try
            grant = grantFacade.GetGrantListWhere(where)(0)
        Catch ex As Exception

        End Try

        If grant Is Nothing Then
            grant = New Grant
        End If

        Me.ChangeGrant(Nothing, New GrantEventArgs(grant))
    End Sub

    Public Overrides Sub MoveToPrevious()
        Dim grantFacade As Database.GrantFacade
        Dim where As String
        Dim grant As Grant

        grantFacade = New Database.GrantFacade
        ' DESC ordering makes the first row the nearest lower ID. For example, IDs 4, 9 and 15
        ' with current 12 select 9.
        where = Database.Columns.Grant.GrantIDColumn & "<" & Me.Grant.GrantID.ToString & " ORDER BY " & Database.Columns.Grant.GrantIDColumn & " DESC"
        grant = Nothing
        Try
            grant = grantFacade.GetGrantListWhere(where)(0)
        Catch ex As Exception

        End Try

        If grant Is Nothing Then
            grant = New Grant
        End If

        Me.ChangeGrant(Nothing, New GrantEventArgs(grant))
    End Sub

    ''' <summary>
    ''' An exception from saving is shown to the user instead of propagating.
    ''' </summary>
    Public Overrides Sub Save()
        Try
            Me.SaveGrant()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Show Grant", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

#End Region

#Region " Method(s) "

    Private Sub SaveGrant()
        If Me.m_Grant Is Nothing Then Return

        Me.ValidateGrant()

        ' m_Errors is appended to the message, and Save shows that message in a message box.
        If Not m_IsValid Then
            Throw New Exception("An error occured while attempting to save information!" & Environment.NewLine & Me.m_Errors)
        End If

        Dim grantFacade As New Database.GrantFacade

        ' A positive GrantID means update. Otherwise the grant is inserted and the returned ID is
        ' kept, so the next save updates the same row.
        If Me.m_Grant.GrantID > 0 Then
            grantFacade.UpdateGrant(Me.m_Grant)
        Else
            Me.m_Grant.GrantID = grantFacade.InsertGrant(m_Grant)
        End If
    End Sub

    ''' <summary>
    ''' m_IsValid is cleared before the check and set to True only when no handler set Cancel; with
    ''' no handlers attached, the grant always validates.
    ''' </summary>
    Private Sub ValidateGrant()
        Dim cancelArgs As New CancelEventArgs(False)
        RaiseEvent GrantValidating(Me, cancelArgs)

        Me.m_IsValid = False
        If cancelArgs.Cancel Then
            Return
        End If

        Me.m_IsValid = True
    End Sub

#End Region

End Class
