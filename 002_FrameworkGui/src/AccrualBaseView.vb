' Provides a base view that edits accrual records one at a time. NotifyChange routes change
' notifications that replace the current accrual and rebind every registered editor, or that
' update the filter. MoveToNext, MoveToPrevious and Delete query the accrual facade and push the
' resulting record back through the same change path. Save raises a cancelable validating event
' first, then inserts or updates depending on the record's ID.
Imports System.ComponentModel 
Imports Framework.Data 
Imports Common 
Imports Database

Public Class AccrualBaseView
    Inherits BaseView

#Region "Data"

    ''' <summary>
    ''' Each entry is rebound whenever the current accrual changes; the list is filled through the
    ''' protected Editors property.
    ''' </summary>
    Private m_Editors As List(Of IEditorControl)
    ''' <summary>
    ''' Starts as a blank instance from the constructor, so navigation can always read an AccrualID.
    ''' </summary>
    Private m_Accrual As Business.Accrual = Nothing
    ''' <summary>
    ''' Written only by ValidateAccrual. A false value makes SaveAccrual throw with the Errors text
    ''' appended.
    ''' </summary>
    Private m_IsValid As Boolean
    Private m_Errors As String
    Private m_Filter As String

#End Region

#Region "Constructor"

    Public Sub New()
        MyBase.New()
        m_Accrual = New Business.Accrual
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
    Protected Property Accrual() As Business.Accrual
        Get
            Return m_Accrual
        End Get
        Set(ByVal value As Business.Accrual)
            m_Accrual = value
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

    Protected Event AccrualChanged As Common.AccrualEventHandler
    Protected Event FilterChanged As EventHandler(Of FilterEventArgs)
    Protected Event AccrualValidating As EventHandler(Of CancelEventArgs)

#End Region

#Region "Initialize"

    Public Overridable Sub InitializeView()
    End Sub

#End Region

#Region "Change"

    ''' <summary>
    ''' Editors are bound in list order, and an exception from one editor is ignored so the rest
    ''' still bind. AccrualChanged is raised last, after all editors hold the new record.
    ''' </summary>
    Private Sub ChangeAccrual(ByVal sender As Object, ByVal e As Common.AccrualEventArgs)
        m_Accrual = e.Accrual
        For Each ctrl As IEditorControl In m_Editors
            Try : ctrl.Databind(m_Accrual) : Catch ex As Exception : End Try
        Next

        RaiseEvent AccrualChanged(sender, e)
    End Sub
    Private Sub ChangeFilter(ByVal sender As Object, ByVal e As FilterEventArgs)
        m_Filter = e.Filter
        RaiseEvent FilterChanged(sender, e)
    End Sub
    ''' <summary>
    ''' Matches the exact runtime type of the wrapped args, so subclasses of these args fall
    ''' through, and any other type is ignored.
    ''' </summary>
    Public Overrides Sub NotifyChange(ByVal sender As Object, ByVal e As ChangeEventArgs)
        If e.ObjectEventArgs.GetType Is GetType(Common.AccrualEventArgs) Then
            ChangeAccrual(sender, CType(e.ObjectEventArgs, Common.AccrualEventArgs))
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
    ''' After the delete, MoveToNext still uses the removed accrual's ID, which lands on the next
    ''' higher ID or on a blank accrual.
    ''' </summary>
    Public Overrides Sub Delete()
        If Accrual Is Nothing Then Exit Sub
        If Me.ConfirmDelete = Windows.Forms.DialogResult.Yes Then
            Dim facade As New AccrualFacade
            facade.DeleteAccrual(Accrual.AccrualID)
            MoveToNext()
        End If
    End Sub
    Private Function ConfirmDelete() As DialogResult
        Dim message As String = _
            "You are about to delete this accrual from the database.  " + Environment.NewLine + _
            "Are you sure that you want to do this?"
        Return MessageBox.Show(message, "Delete", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation)
    End Function

#End Region

#Region "Move"

    ''' <summary>
    ''' For AccrualID 12, the filter is the ID column name followed by "&gt;12", and row 0 becomes
    ''' current. The query adds no ordering, so the facade decides which higher row comes first.
    ''' </summary>
    Public Overrides Sub MoveToNext()
        Dim facade As AccrualFacade = New AccrualFacade
        Dim where As String = Database.Columns.Accrual.AccrualIDColumn & ">" & Accrual.AccrualID.ToString
        Dim record As Business.Accrual = Nothing
        Try
            ' An out-of-range index means nothing matched, so a blank accrual is shown. Other
            ' errors are displayed and the method returns without changing the record.
            record = facade.GetAccrualListWhere(where)(0)
        Catch ex As ArgumentOutOfRangeException
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Show Accrual", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End Try
        If record Is Nothing Then record = New Business.Accrual
        Me.ChangeAccrual(Nothing, New Common.AccrualEventArgs(record))
    End Sub
    Public Overrides Sub MoveToPrevious()
        Dim facade As AccrualFacade = New AccrualFacade
        ' The descending sort puts the nearest lower ID at row 0. For 12, that is the highest ID
        ' below 12.
        Dim where As String = Database.Columns.Accrual.AccrualIDColumn & "<" & Accrual.AccrualID.ToString & " ORDER BY " & Database.Columns.Accrual.AccrualIDColumn & " DESC"
        Dim record As Business.Accrual = Nothing
        Try
            ' Any failure, including an empty result, silently yields a blank accrual below.
            record = facade.GetAccrualListWhere(where)(0)
        Catch ex As Exception

        End Try
        If record Is Nothing Then record = New Business.Accrual
        Me.ChangeAccrual(Nothing, New Common.AccrualEventArgs(record))
    End Sub

#End Region

#Region "Save"

    Public Overrides Sub Save()
        Try
            Me.SaveAccrual()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Show Accrual", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Validation gates the database call, and a cancelled validation is turned into an exception
    ''' that Save displays.
    ''' </summary>
    Private Sub SaveAccrual()
        If m_Accrual Is Nothing Then Exit Sub
        Me.ValidateAccrual()
        If m_IsValid = False Then
            Throw New Exception("An error occured while attempting to save information!" & _
                Environment.NewLine & m_Errors)
        Else
            Dim facade As New AccrualFacade
            ' A positive ID updates the existing row. Otherwise the accrual is inserted and keeps
            ' the returned ID, so a second save updates it.
            If m_Accrual.AccrualID > 0 Then
                facade.UpdateAccrual(m_Accrual)
            Else
                m_Accrual.AccrualID = facade.InsertAccrual(m_Accrual)
            End If
        End If
    End Sub

#End Region

#Region "Validate"

    ''' <summary>
    ''' Any handler that sets Cancel makes IsValid false. With no handlers, or none cancelling, it
    ''' ends true.
    ''' </summary>
    Private Sub ValidateAccrual()
        Dim ev As New CancelEventArgs(False)
        RaiseEvent AccrualValidating(Me, ev)
        m_IsValid = False
        If ev.Cancel = True Then Exit Sub
        m_IsValid = True
    End Sub

#End Region

End Class
