' Provides a base view that edits annual records one at a time. NotifyChange routes change
' notifications that set the current annual and rebind every registered editor, or that update the
' filter. Moving forward or back, and deleting, query the annual facade and hand the resulting
' record to the same change routine. Save raises a cancelable validating event before choosing
' between insert and update by the record's ID.
Imports System.ComponentModel
Imports Framework.Data 
Imports Common 
Imports Database

Public Class AnnualBaseView
    Inherits BaseView

#Region "Data"

    ''' <summary>
    ''' Filled through the protected Editors property; every entry is rebound to each new annual
    ''' record.
    ''' </summary>
    Private m_Editors As List(Of IEditorControl)
    ''' <summary>
    ''' The constructor sets a blank instance, so navigation can read AnnualID before any record is
    ''' loaded.
    ''' </summary>
    Private m_Annual As Business.Annual = Nothing
    ''' <summary>
    ''' Set only by ValidateAnnual and read by SaveAnnual to decide between throwing and writing.
    ''' </summary>
    Private m_IsValid As Boolean
    Private m_Errors As String
    Private m_Filter As String

#End Region

#Region "Constructor"

    Public Sub New()
        MyBase.New()
        m_Annual = New Business.Annual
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
    Protected Property Annual() As Business.Annual
        Get
            Return m_Annual
        End Get
        Set(ByVal value As Business.Annual)
            m_Annual = value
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

    Protected Event AnnualChanged As Common.AnnualEventHandler
    Protected Event FilterChanged As EventHandler(Of FilterEventArgs)
    Protected Event AnnualValidating As EventHandler(Of CancelEventArgs)

#End Region

#Region "Initialize"

    Public Overridable Sub InitializeView()
    End Sub

#End Region

#Region "Change"

    ''' <summary>
    ''' Stores the record first so that handlers of AnnualChanged see it as current. Editor
    ''' exceptions are ignored so one failing editor does not stop the others from binding.
    ''' </summary>
    Private Sub ChangeAnnual(ByVal sender As Object, ByVal e As Common.AnnualEventArgs)
        m_Annual = e.Annual
        For Each ctrl As IEditorControl In m_Editors
            Try : ctrl.Databind(m_Annual) : Catch ex As Exception : End Try
        Next

        RaiseEvent AnnualChanged(sender, e)
    End Sub
    Private Sub ChangeFilter(ByVal sender As Object, ByVal e As FilterEventArgs)
        m_Filter = e.Filter
        RaiseEvent FilterChanged(sender, e)
    End Sub
    ''' <summary>
    ''' The comparison uses the exact runtime type, so derived args types are not routed, and
    ''' unrecognised args types do nothing.
    ''' </summary>
    Public Overrides Sub NotifyChange(ByVal sender As Object, ByVal e As ChangeEventArgs)
        If e.ObjectEventArgs.GetType Is GetType(Common.AnnualEventArgs) Then
            ChangeAnnual(sender, CType(e.ObjectEventArgs, Common.AnnualEventArgs))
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
    ''' MoveToNext runs with the deleted record's ID still in place, so the view advances to the
    ''' next higher ID or to a blank annual.
    ''' </summary>
    Public Overrides Sub Delete()
        If Annual Is Nothing Then Exit Sub
        If Me.ConfirmDelete = Windows.Forms.DialogResult.Yes Then
            Dim facade As New AnnualFacade
            facade.DeleteAnnual(Annual.AnnualID)
            MoveToNext()
        End If
    End Sub
    Private Function ConfirmDelete() As DialogResult
        Dim message As String = _
            "You are about to delete this annual from the database.  " + Environment.NewLine + _
            "Are you sure that you want to do this?"
        Return MessageBox.Show(message, "Delete", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation)
    End Function

#End Region

#Region "Move"

    ''' <summary>
    ''' For AnnualID 3, the filter is the ID column name followed by "&gt;3", and row 0 is taken. No
    ''' ordering is requested, so the facade's row order decides which higher ID is shown.
    ''' </summary>
    Public Overrides Sub MoveToNext()
        Dim facade As AnnualFacade = New AnnualFacade
        Dim where As String = Database.Columns.Annual.AnnualIDColumn & ">" & Annual.AnnualID.ToString
        Dim record As Business.Annual = Nothing
        Try
            ' An out-of-range index means no higher row exists, which gives a blank annual. Other
            ' errors are shown, and the current record stays.
            record = facade.GetAnnualListWhere(where)(0)
        Catch ex As ArgumentOutOfRangeException
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Show Annual", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End Try
        If record Is Nothing Then record = New Business.Annual
        Me.ChangeAnnual(Nothing, New Common.AnnualEventArgs(record))
    End Sub
    Public Overrides Sub MoveToPrevious()
        Dim facade As AnnualFacade = New AnnualFacade
        ' Descending order makes row 0 the closest lower ID. For 3, that is the largest ID below
        ' 3.
        Dim where As String = Database.Columns.Annual.AnnualIDColumn & "<" & Annual.AnnualID.ToString & " ORDER BY " & Database.Columns.Annual.AnnualIDColumn & " DESC"
        Dim record As Business.Annual = Nothing
        Try
            ' Any exception here, including an empty result, leads silently to a blank annual
            ' below.
            record = facade.GetAnnualListWhere(where)(0)
        Catch ex As Exception

        End Try
        If record Is Nothing Then record = New Business.Annual
        Me.ChangeAnnual(Nothing, New Common.AnnualEventArgs(record))
    End Sub

#End Region

#Region "Save"

    Public Overrides Sub Save()
        Try
            Me.SaveAnnual()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Show Annual", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' A cancelled validation becomes an exception carrying the Errors text, which Save shows in a
    ''' message box.
    ''' </summary>
    Private Sub SaveAnnual()
        If m_Annual Is Nothing Then Exit Sub
        Me.ValidateAnnual()
        If m_IsValid = False Then
            Throw New Exception("An error occured while attempting to save information!" & _
                Environment.NewLine & m_Errors)
        Else
            Dim facade As New AnnualFacade
            ' Positive IDs are updated in place. Otherwise the record is inserted and takes the
            ' returned ID, so a repeat save becomes an update.
            If m_Annual.AnnualID > 0 Then
                facade.UpdateAnnual(m_Annual)
            Else
                m_Annual.AnnualID = facade.InsertAnnual(m_Annual)
            End If
        End If
    End Sub

#End Region

#Region "Validate"

    ''' <summary>
    ''' IsValid ends true unless a handler set Cancel, and it is also true when no handler is
    ''' attached.
    ''' </summary>
    Private Sub ValidateAnnual()
        Dim ev As New CancelEventArgs(False)
        RaiseEvent AnnualValidating(Me, ev)
        m_IsValid = False
        If ev.Cancel = True Then Exit Sub
        m_IsValid = True
    End Sub

#End Region

End Class
