' Base view for editing one log type record at a time, with an optional log saved alongside it.
' Outside changes arrive through NotifyChange. A new log type is bound into every registered
' editor and then raised again as LogTypeChanged. A filter is stored and raised again as
' FilterChanged. Delete, MoveToNext and MoveToPrevious query the database relative to the current
' record's ID and load the result through that same change path. Save raises the validation
' events, writes the log type and then the log, and shows any failure in a message box.
Imports Common
Imports Database

Public Class LogTypeBaseView : Inherits BaseView

#Region "Member Variables"
    ''' <summary>
    ''' ChangeLogType rebinds every control in this list whenever a new log type arrives; derived
    ''' views register their controls through the Editors property.
    ''' </summary>
    Private m_Editors As List(Of IEditorControl)
    Private m_LogType As Common.Business.LogType = Nothing
    Private m_Log As Common.Business.Log = Nothing
    ''' <summary>
    ''' Result of the latest validation. ValidateLogType and ValidateLog both overwrite it, so after
    ''' a full save it reflects the log check.
    ''' </summary>
    Private m_IsValid As Boolean
    ''' <summary>
    ''' Text added to the save error message; this class never fills it, and derived views set it
    ''' through the Errors property.
    ''' </summary>
    Private m_Errors As String
    Private m_Filter As String
#End Region

#Region "Constructors"
    Public Sub New()
        ' Starts with a blank log type so Delete and the move methods have an ID to read before
        ' any record has been loaded.
        Me.m_LogType = New Common.Business.LogType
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
    Protected Property LogType() As Common.Business.LogType
        Get
            Return Me.m_LogType
        End Get
        Set(ByVal value As Common.Business.LogType)
            Me.m_LogType = value
        End Set
    End Property

    <System.ComponentModel.Browsable(False)> _
    Protected Property Log() As Common.Business.Log
        Get
            Return Me.m_Log
        End Get
        Set(ByVal value As Common.Business.Log)
            Me.m_Log = value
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
    Protected Event LogTypeChanged As LogTypeEventHandler
    Protected Event FilterChanged As EventHandler(Of FilterEventArgs)

    ''' <summary>
    ''' Handlers set Cancel to True to stop the save; this class attaches no handlers itself.
    ''' </summary>
    Protected Event LogTypeValidating As EventHandler(Of System.ComponentModel.CancelEventArgs)
    Protected Event LogValidating As EventHandler(Of System.ComponentModel.CancelEventArgs)
#End Region

#Region "Base Implementation"

    Public Delegate Sub TaskDelegate()

    ''' <summary>
    ''' Empty by default; derived views override it with their own setup.
    ''' </summary>
    Public Overridable Sub InitializeView()
    End Sub

#Region "On Change LogType"
    Private Sub ChangeLogType(ByVal sender As Object, ByVal e As LogTypeEventArgs)
        Me.m_LogType = e.LogType
        ' Each editor is bound inside its own Try, so one failing editor neither stops the others
        ' from binding nor stops the event below from being raised.
        For Each editor As IEditorControl In Me.m_Editors
            Try
                editor.Databind(Me.m_LogType)
            Catch ex As Exception
            End Try
        Next
        ' Raised only after binding, so handlers see editors that already show the new record.
        RaiseEvent LogTypeChanged(sender, e)
    End Sub
#End Region

#Region "On Change Log"
    Private Sub ChangeLog(ByVal sender As Object, ByVal e As LogEventArgs)
        Me.m_Log = e.Log
    End Sub
#End Region

#Region " On Change Filter"
    Private Sub ChangeFilter(ByVal sender As Object, ByVal e As FilterEventArgs)
        ' The filter is stored before the event is raised, so handlers can read it back through
        ' Filter.
        Me.m_Filter = CType(e.Filter, String)
        RaiseEvent FilterChanged(sender, e)
    End Sub
#End Region

    Public Overrides Sub NotifyChange(ByVal sender As Object, ByVal e As ChangeEventArgs)
        ' Types are matched exactly. A subclass of either args type, like any other args type,
        ' passes both tests and is ignored.
        If e.ObjectEventArgs.GetType Is GetType(Common.LogTypeEventArgs) Then
            ChangeLogType(sender, CType(e.ObjectEventArgs, LogTypeEventArgs))
        ElseIf e.ObjectEventArgs.GetType Is GetType(FilterEventArgs) Then
            ChangeFilter(sender, CType(e.ObjectEventArgs, FilterEventArgs))
        End If
    End Sub

    Public Overrides Sub [Delete]()
        If Me.LogType Is Nothing Then Return

        'ask if to delete
        If ConfirmDelete() = DialogResult.Yes Then
            Dim facade As New Database.LogTypeFacade
            ' LogType still holds the deleted ID, so MoveToNext loads the next higher one:
            ' deleting ID 7 queries for IDs above 7.
            facade.DeleteLogType(Me.LogType.LogTypeID)

            MoveToNext()
        End If
    End Sub

    Private Function ConfirmDelete() As DialogResult
        Dim msg As String = "You are about to delete this logtype from the database.  " & Environment.NewLine & "Are you sure that you want to do this?"
        Return MessageBox.Show(msg, "Delete", MessageBoxButtons.YesNo, MessageBoxIcon.Warning)
    End Function

    Public Overrides Sub MoveToNext()
        'requery for the next one
        Dim facade As New Database.LogTypeFacade
        ' No ORDER BY is added, so which matching row comes first in the list depends on the
        ' facade and the database.
        Dim where As String = Database.Columns.LogType.LogTypeIDColumn & ">" & Me.LogType.LogTypeID.ToString
        Dim result As Common.Business.LogType = Nothing
        ' An empty result ends in the first catch. The result stays Nothing and a blank log
        ' type is shown instead; a failed query is shown and the record kept.
        Try
            result = facade.GetLogTypeListWhere(where)(0)
        Catch ex As ArgumentOutOfRangeException
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Show LogType", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End Try
        If result Is Nothing Then
            result = New Common.Business.LogType
        End If
        ' Nothing is passed as sender; the new record then takes the same path as an outside
        ' notification, so editors are rebound and LogTypeChanged is raised.
        ChangeLogType(Nothing, New LogTypeEventArgs(result))
    End Sub

    Public Overrides Sub MoveToPrevious()
        'requery for the previous one
        Dim facade As New Database.LogTypeFacade
        ' Descending order puts the nearest lower ID first. From ID 7 with rows 2, 5 and 9, the
        ' filter keeps 2 and 5, and row 0 is 5.
        Dim where As String = Database.Columns.LogType.LogTypeIDColumn & "<" & Me.LogType.LogTypeID.ToString & " ORDER BY " & Database.Columns.LogType.LogTypeIDColumn & " DESC"
        Dim result As Common.Business.LogType = Nothing
        ' Every failure, not only an empty list, leaves result as Nothing, so the view falls back
        ' to a blank log type without showing a message.
        Try
            result = facade.GetLogTypeListWhere(where)(0)
        Catch ex As Exception

        End Try
        If result Is Nothing Then
            result = New Common.Business.LogType
        End If
        ChangeLogType(Nothing, New LogTypeEventArgs(result))
    End Sub

    Public Overrides Sub Save()
        Try
            ' Validation failures and database errors both arrive here as exceptions and are shown
            ' to the user instead of reaching the caller.
            SaveLogType()
        Catch exc As System.Exception
            MessageBox.Show(exc.Message, "Show LogType", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub SaveLogType()
        If Me.m_LogType Is Nothing Then
            Return
        Else
            ValidateLogType()
            If Not Me.m_IsValid Then
                ' The message puts m_Errors below a fixed first line.
                Throw New Exception("An error occured while attempting to save information!" & Environment.NewLine & Me.m_Errors)
            End If
            Dim facade As New Database.LogTypeFacade()
            ' An ID above zero is treated as an existing row and updated. Otherwise the row is
            ' inserted, and the returned ID is stored so the next save updates it.
            If (Me.m_LogType.LogTypeID > 0) Then
                facade.UpdateLogType(Me.m_LogType)
            Else
                Me.m_LogType.LogTypeID = facade.InsertLogType(Me.m_LogType)
            End If

            ' The log is written only after its log type has passed validation and been saved.
            Me.SaveLog()
        End If
    End Sub
    Private Sub SaveLog()
        ' With no log attached, saving stops after the log type.
        If Me.m_Log Is Nothing Then
            Return
        Else
            ValidateLog()
            If Not Me.m_IsValid Then
                Throw New Exception("An error occured while attempting to save information!" & Environment.NewLine & Me.m_Errors)
            End If
            Dim facade As New Database.LogFacade()
            If (Me.m_Log.LogID > 0) Then
                facade.UpdateLog(Me.m_Log)
            Else
                Me.m_Log.LogID = facade.InsertLog(Me.m_Log)
            End If
        End If
    End Sub

    Private Sub ValidateLogType()
        ' Cancel starts as False, so with no handlers attached the record counts as valid.
        Dim e As New System.ComponentModel.CancelEventArgs(False)
        RaiseEvent LogTypeValidating(Me, e)
        If e.Cancel Then
            Me.m_IsValid = False
            Return
        End If
        Me.m_IsValid = True
    End Sub
    Private Sub ValidateLog()
        Dim e As New System.ComponentModel.CancelEventArgs(False)
        RaiseEvent LogValidating(Me, e)
        If e.Cancel Then
            Me.m_IsValid = False
            Return
        End If
        Me.m_IsValid = True
    End Sub
#End Region

End Class
