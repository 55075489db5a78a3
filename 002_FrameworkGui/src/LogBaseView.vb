' Keeps the current Log record for a form and keeps its editor controls in step with it.
' NotifyChange sends a LogEventArgs to ChangeLog, which stores the record, rebinds each registered
' editor and raises LogChanged, and sends a FilterEventArgs to ChangeFilter. MoveToNext and
' MoveToPrevious fetch the neighbouring LogID through LogFacade and pass it to ChangeLog, while
' Delete removes the row and then calls MoveToNext. Save raises LogValidating and then either
' updates or inserts the record.
Imports System.ComponentModel
Imports Database
Imports Common
Imports Common.Business

Public Class LogBaseView
    Inherits BaseView
 
    Sub New()
        MyBase.New()
        ' A blank Log exists before InitializeClass runs, so navigation can read Log.LogID from
        ' the start.
        m_Log = New Log
        m_Editors = New List(Of IEditorControl)
        Call InitializeClass()
    End Sub

    Public Delegate Sub TaskDelegate()

    <Browsable(False)> Protected ReadOnly Property Editors() As List(Of IEditorControl)
        Get
            Return m_Editors
        End Get
    End Property

    <Browsable(False)> Protected Property Log() As Log
        Get
            Return m_Log
        End Get
        Set(ByVal Value As Log)
            m_Log = Value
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

    Private Sub ChangeLog(ByVal sender As Object, ByVal e As LogEventArgs)
        m_Log = e.Log

        ' Notify editor controls
        Dim editor As IEditorControl
        For Each editor In m_Editors
            ' A failing editor is skipped so the rest still bind and LogChanged still fires; the
            ' event carries the incoming sender, which is Nothing when navigation made the change.
            Try
                editor.Databind(m_Log)
            Catch ex As Exception
            End Try
        Next

        ' Notify forms, users...
        RaiseEvent LogChanged(sender, e)
    End Sub

    Private Sub ChangeFilter(ByVal sender As Object, ByVal e As FilterEventArgs)
        m_Filter = e.Filter

        ' Notify forms, users...
        RaiseEvent FilterChanged(sender, e)
    End Sub

    Public Overrides Sub NotifyChange(ByVal sender As Object, ByVal e As ChangeEventArgs)
        ' Exact type checks: subclasses of LogEventArgs or FilterEventArgs, and any other argument
        ' type, fall through and are ignored.
        If e.ObjectEventArgs.GetType Is GetType(LogEventArgs) Then
            ChangeLog(sender, DirectCast(e.ObjectEventArgs, LogEventArgs))
        ElseIf e.ObjectEventArgs.GetType Is GetType(FilterEventArgs) Then
            ChangeFilter(sender, DirectCast(e.ObjectEventArgs, FilterEventArgs))
        End If

    End Sub

    Public Overrides Sub Delete()
        If Log Is Nothing Then Return
        If ConfirmDelete() = DialogResult.Yes Then
            Dim facade As New LogFacade
            facade.DeleteLog(Log.LogID)
            ' m_Log still holds the deleted row, so its LogID is the lower bound for the next
            ' record; a blank Log appears when no higher ID remains.
            MoveToNext()
        End If
    End Sub

    Private Function ConfirmDelete() As DialogResult
        Dim message As String = _
            "You are about to delete this log from the database.  " & Environment.NewLine & _
            "Are you sure that you want to do this?"
        Return MessageBox.Show(message, "Delete", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation)
    End Function

    Public Overrides Sub MoveToNext()
        Dim facade As New LogFacade
        Dim data As Log
        ' With LogID 12 this yields the ID column name followed by >12; Log must be set, as the ID
        ' is read outside the Try.
        Dim criteria As String = Columns.Log.LogIDColumn & ">" & Log.LogID.ToString()

        data = Nothing
        Try
            ' No matching row throws on index 0. That is swallowed, and a blank Log is shown; a
            ' facade error is shown and the record kept.
            data = facade.GetLogListWhere(criteria)(0)
        Catch ex As ArgumentOutOfRangeException
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Show Log", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End Try

        If data Is Nothing Then
            data = New Log
        End If
        ChangeLog(Nothing, New LogEventArgs(data))
    End Sub

    Public Overrides Sub MoveToPrevious()
        Dim facade As New LogFacade
        Dim data As Log
        ' Sorting descending makes element 0 the closest lower ID: from 12 with rows 3, 9 and 15,
        ' it returns 9 then 3 and shows 9.
        Dim criteria As String = Columns.Log.LogIDColumn & "<" & Log.LogID.ToString() & " ORDER BY " & Columns.Log.LogIDColumn & " DESC"

        data = Nothing
        Try
            ' Every exception here, facade errors too, yields a blank Log with no message.
            data = facade.GetLogListWhere(criteria)(0)
        Catch ex As Exception
        End Try

        If data Is Nothing Then
            data = New Log
        End If
        ChangeLog(Nothing, New LogEventArgs(data))
    End Sub

    ''' <summary>
    ''' Every error gets a message box, so no exception reaches the caller.
    ''' </summary>
    Public Overrides Sub Save()
        Try
            SaveLog()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Show Log", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub SaveLog()
        If m_Log Is Nothing Then Return

        ValidateLog()
        If m_IsValid = False Then
            ' m_Errors is appended after a line break; Save catches this exception and shows the
            ' text.
            Throw New Exception("An error occured while attempting to save information!" & _
                Environment.NewLine & Me.m_Errors)
        End If

        Dim facade As New LogFacade
        ' A positive LogID updates; zero or below inserts and keeps the returned key, so saving
        ' the same object again updates it.
        If m_Log.LogID > 0 Then
            facade.UpdateLog(m_Log)
        Else
            m_Log.LogID = facade.InsertLog(m_Log)
        End If
    End Sub

    Private Sub ValidateLog()
        Dim e As New CancelEventArgs(False)
        ' Raised before the reset, so any IsValid value a handler writes is overwritten; with no
        ' handlers attached, the log counts as valid.
        RaiseEvent LogValidating(Me, e)
        ' Cancel leaves m_IsValid False. Only an uncancelled event sets it to True.
        m_IsValid = False
        If e.Cancel Then Return
        m_IsValid = True

    End Sub

    Private m_Editors As List(Of IEditorControl)
    Private m_Log As Log = Nothing
    Private m_IsValid As Boolean
    Private m_Errors As String
    Private m_Filter As String

    Protected Event LogChanged As LogEventHandler
    Protected Event FilterChanged As EventHandler(Of FilterEventArgs)
    Protected Event LogValidating As EventHandler(Of CancelEventArgs)
End Class
