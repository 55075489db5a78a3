' A view that keeps one current Application record in step with a list of editor controls and with
' the database. NotifyChange dispatches incoming change notices on the exact runtime type of the
' wrapped event args. A new application is bound into every editor before ApplicationChanged is
' raised. Navigation and deletion query ApplicationFacade relative to the current ApplicationID
' and reuse that change path. Save raises ApplicationValidating, then inserts or updates the
' record and reports any failure in a message box.
#Region "ApplicationBaseView"

Imports System.ComponentModel
Imports Common.Business
Imports Database

Public Class ApplicationBaseView
    Inherits BaseView

#Region "Declarations"

    ''' <summary>
    ''' Editor controls added by derived views. Each one is bound to every newly selected
    ''' application, in list order.
    ''' </summary>
    Private m_Editors As List(Of IEditorControl)
    ''' <summary>
    ''' The constructor starts this as a new blank Application, so navigation can read its ID before
    ''' anything has been loaded.
    ''' </summary>
    Private m_Application As Common.Business.Application = Nothing
    ''' <summary>
    ''' Holds the outcome of the latest ValidateApplication call. It is False until a save is
    ''' attempted.
    ''' </summary>
    Private m_IsValid As Boolean
    Private m_Errors As String
    Private m_Filter As String

#End Region

#Region "Properties"

    <Browsable(False)> _
    Protected ReadOnly Property Editors() As List(Of IEditorControl)
        Get
            Return m_Editors
        End Get
    End Property

    <Browsable(False)> _
    Protected Property Application() As Common.Business.Application
        Get
            Return m_Application
        End Get
        Set(ByVal value As Common.Business.Application)
            m_Application = value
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

#Region "Events"

    ''' <summary>
    ''' Raised after all editors are bound, carrying the original sender, or Nothing when navigation
    ''' here caused the change.
    ''' </summary>
    Protected Event ApplicationChanged  As Common.ApplicationEventHandler
    Protected Event FilterChanged As EventHandler(Of FilterEventArgs)
    ''' <summary>
    ''' Raised on save. Setting Cancel to True blocks it, and the last handler to write Cancel
    ''' decides.
    ''' </summary>
    Protected Event ApplicationValidating As EventHandler(Of CancelEventArgs)

#End Region

#Region "Construction"

    Public Sub New()
        m_Application = New Common.Business.Application()
        m_Editors = New List(Of IEditorControl)
        InitializeClass()
    End Sub

#End Region

#Region "ApplicationView methods"

    Public Overridable Sub InitializeView()

    End Sub

#Region "ChangeApplication"

    Private Sub ChangeApplication(ByVal sender As Object, ByVal e As Common.ApplicationEventArgs)
        m_Application = e.Application
        ' An editor that throws while binding is skipped, so later editors still get the record
        ' and the event still fires.
        For Each editor As IEditorControl In m_Editors
            Try
                editor.Databind(m_Application)
            Catch ex As Exception

            End Try

        Next

        RaiseEvent ApplicationChanged(sender, e)
    End Sub

#End Region

#Region "ChangeFilter"

    Private Sub ChangeFilter(ByVal sender As Object, ByVal e As FilterEventArgs)
        m_Filter = e.Filter
        RaiseEvent FilterChanged(sender, e)
    End Sub

#End Region

#End Region

#Region "IView methods"

#Region "Notify"

    ''' <summary>
    ''' Only exact runtime types match. Derived or unrelated args types pass through without effect.
    ''' </summary>
    Public Overrides Sub NotifyChange(ByVal sender As Object, ByVal e As ChangeEventArgs)

        If e.ObjectEventArgs.GetType Is GetType(Common.ApplicationEventArgs) Then
            ChangeApplication(sender, CType(e.ObjectEventArgs, Common.ApplicationEventArgs))
            Exit Sub
        End If

        If e.ObjectEventArgs.GetType Is GetType(FilterEventArgs) Then
            ChangeFilter(sender, CType(e.ObjectEventArgs, FilterEventArgs))
            Exit Sub
        End If

    End Sub

#End Region

    Public Overrides Sub Delete()

        If Application Is Nothing Then Exit Sub
        ' Only a Yes from the two-button prompt continues to the delete.
        If ConfirmDelete() <> DialogResult.Yes Then Exit Sub

        Dim facade As New Database.ApplicationFacade()
        facade.DeleteApplication(Application.ApplicationID)
        ' Application still carries the deleted ID, so this loads a row above it, or a blank
        ' application when none exists.
        MoveToNext()
    End Sub

    Private Function ConfirmDelete() As DialogResult
        Dim msg As String = "You are about to delete this application from the database.  " & _
                            System.Environment.NewLine & "Are you sure that you want " & _
                            "to do this?"

        Return MessageBox.Show(msg, "Delete", MessageBoxButtons.YesNo, _
                               MessageBoxIcon.Exclamation)
    End Function

    Public Overrides Sub MoveToNext()
        Dim facade As New Database.ApplicationFacade()
        ' From ID 12 this builds the ID column name followed by ">12", and the first returned row
        ' is used. Application must not be Nothing, since its ID is read before the Try.
        Dim where As String = Database.Columns.Application.ApplicationIDColumn & ">" & Application.ApplicationID.ToString
        Dim result As Common.Business.Application = Nothing
        Try
            ' Any exception, including the index failing on an empty result, leaves result
            ' Nothing, and a blank application is then shown.
            result = facade.GetApplicationListWhere(where)(0)
        Catch ex As Exception

        End Try

        If result Is Nothing Then result = New Common.Business.Application()
        Me.ChangeApplication(Nothing, New Common.ApplicationEventArgs(result))
    End Sub

    Public Overrides Sub MoveToPrevious()
        Dim facade As New Database.ApplicationFacade()
        ' The descending order makes the first row the nearest lower ID. From 12, with rows 5, 9
        ' and 11 present, 11 is chosen.
        Dim where As String = Database.Columns.Application.ApplicationIDColumn & "<" & Application.ApplicationID.ToString & " ORDER BY " & Database.Columns.Application.ApplicationIDColumn & " DESC"
        Dim result As Common.Business.Application = Nothing
        Try
            result = facade.GetApplicationListWhere(where)(0)
        Catch ex As Exception

        End Try

        If result Is Nothing Then result = New Common.Business.Application()
        Me.ChangeApplication(Nothing, New Common.ApplicationEventArgs(result))
    End Sub

    Public Overrides Sub Save()
        Try
            ' Validation and database errors surface in this message box rather than propagating
            ' to the caller.
            Me.SaveApplication()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Show Application", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

#End Region

#Region "Protected methods"

#Region "SaveApplication"

    Private Sub SaveApplication()
        If m_Application Is Nothing Then Exit Sub

        ' The check runs before any database call, so a cancelled validation writes nothing.
        ValidateApplication()
        If m_IsValid = False Then Throw New Exception( _
            "An error occured while attempting to save information!" & _
            System.Environment.NewLine & m_Errors)
        Dim facade As New Database.ApplicationFacade()

        ' A positive ID means the row already exists. For ID 0 the record is inserted and keeps
        ' the returned key, e.g. 57, so a second Save updates row 57.
        If m_Application.ApplicationID > 0 Then
            facade.UpdateApplication(m_Application)
        Else
            m_Application.ApplicationID = facade.InsertApplication(m_Application)
        End If
    End Sub

#End Region

#Region "ValidateApplication"

    Private Sub ValidateApplication()
        Dim args As New CancelEventArgs(False)
        RaiseEvent ApplicationValidating(Me, args)
        ' Cleared before Cancel is read, so a cancelled check can't leave a stale True. Handlers
        ' see the previous value during the event.
        m_IsValid = False
        If args.Cancel = True Then Exit Sub
        m_IsValid = True
    End Sub

#End Region

#End Region

    Public Delegate Sub TaskDelegate()

End Class

#End Region
