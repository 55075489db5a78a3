' Keeps one ReviewType as the current record of a maintenance view and keeps the registered editor
' controls bound to it. NotifyChange sends review-type and filter payloads to handlers, which
' update the shared fields and raise protected events for the derived form. Navigation asks the
' review-type facade for the neighbouring ID and sends the result back through the same change
' path, so the editors rebind on each move. Saving checks and writes the review type first, then
' checks and writes any attached Review; IsValid and Errors carry each check's outcome to the step
' that follows it.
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
''' Encapsulates the logic behind maintaining a <see cref="ReviewType">ReviewType</see>.  
''' This class is intended to be inherited from for human interface purposes 
''' (i.e.  a Form, WebPage, etc).
''' </summary>
''' -----------------------------------------------------------------------------
Public Class ReviewTypeBaseView
    Inherits BaseView

#Region " Private Members "

    ''' <summary>
    ''' Editors that are rebound on each review-type change. Derived views can add to this list
    ''' through the read-only Editors property, which returns this same list instance.
    ''' </summary>
    Private m_Editors As List(Of IEditorControl)
    ''' <summary>
    ''' The constructor replaces this with a blank ReviewType, so MoveToNext, MoveToPrevious and
    ''' Delete can read its ID before any record is loaded.
    ''' </summary>
    Private m_ReviewType As ReviewType = Nothing
    ''' <summary>
    ''' Assigned through the Review property. When it is set, SaveReviewType saves it after the
    ''' review type, and when it is Nothing, saving stops after the review type.
    ''' </summary>
    Private m_Review As Review = Nothing
    ''' <summary>
    ''' Each validation pass overwrites this, so during a save it reflects only the most recent
    ''' pass.
    ''' </summary>
    Private m_IsValid As Boolean
    ''' <summary>
    ''' Derived code sets this through Errors. It follows a newline in the exception message when a
    ''' validation pass is cancelled.
    ''' </summary>
    Private m_Errors As String
    Private m_Filter As String

#End Region

#Region " Public Interface "

    Public Sub New()
        MyBase.New()
        m_ReviewType = New ReviewType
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
    Protected Property ReviewType() As ReviewType
        Get
            Return m_ReviewType
        End Get
        Set(ByVal Value As ReviewType)
            m_ReviewType = Value
        End Set
    End Property

    <Browsable(False)> _
    Protected Property Review() As Review
        Get
            Return m_Review
        End Get
        Set(ByVal Value As Review)
            m_Review = Value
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
    ''' Replaces the current review type, binds each editor to it, and then raises
    ''' ReviewTypeChanged. If an editor's Databind throws, that editor is skipped so the others
    ''' still bind, and the event is raised either way.
    ''' </summary>
    Private Sub ChangeReviewType(ByVal sender As Object, ByVal e As ReviewTypeEventArgs)
        m_ReviewType = e.ReviewType
        For Each editor As IEditorControl In m_Editors
            Try
                editor.Databind(m_ReviewType)
            Catch ex As Exception
            End Try
        Next
        ' After navigation the sender is Nothing, so handlers should not depend on it.
        RaiseEvent ReviewTypeChanged(sender, e)
    End Sub

    Private Sub ChangeReview(ByVal sender As Object, ByVal e As ReviewEventArgs)
        m_Review = e.Review
    End Sub
    
    Private Sub ChangeFilter(ByVal sender As Object, ByVal e As FilterEventArgs)
        m_Filter = CType(e.Filter, String)
        RaiseEvent FilterChanged(sender, e)
    End Sub

    Public Overrides Sub NotifyChange(ByVal sender As Object, ByVal e As ChangeEventArgs)
        ' Exact type comparison: subclasses of these argument types, and any other payload, are
        ' ignored.
        If e.ObjectEventArgs.GetType Is GetType(ReviewTypeEventArgs) Then
            ChangeReviewType(sender, CType(e.ObjectEventArgs, ReviewTypeEventArgs))
        ElseIf e.ObjectEventArgs.GetType Is GetType(FilterEventArgs) Then
            ChangeFilter(sender, CType(e.ObjectEventArgs, FilterEventArgs))
        End If
    End Sub

    Public Overrides Sub Delete()
        If ReviewType Is Nothing Then Exit Sub
        If ConfirmDelete() = Windows.Forms.DialogResult.Yes Then
            Dim rtfacade As New ReviewTypeFacade
            ' MoveToNext then uses the ID still held in m_ReviewType. The view lands on the next
            ' higher review type, or on a blank one if the deleted row had the highest ID.
            rtfacade.DeleteReviewType(m_ReviewType.ReviewTypeID)
            MoveToNext()
        End If
    End Sub

    Private Function ConfirmDelete() As DialogResult
        Dim msg As String = "You are about to delete this reviewtype from the database.  " & Environment.NewLine & "Are you sure that you want to do this?"
        Return MessageBox.Show(msg, "Delete", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation)
    End Function

    ''' <summary>
    ''' Requests review types with a higher ID and takes the first row of the result. For ID 7
    ''' the clause is the ID column followed by "&gt;7". If the list is empty, res stays
    ''' Nothing and a blank ReviewType is loaded, so the view always ends with a record. If the
    ''' query throws, the error is shown and the record kept.
    ''' </summary>
    Public Overrides Sub MoveToNext()
        Dim facade As New ReviewTypeFacade()
        Dim sqlClause As String = Columns.ReviewType.ReviewTypeIDColumn & ">" & ReviewType.ReviewTypeID.ToString
        Dim res As ReviewType = Nothing
        Try
            ' The ArgumentOutOfRangeException catch has to come before the general one. Otherwise
            ' an empty result would also raise an error box and keep the old record.
            res = facade.GetReviewTypeListWhere(sqlClause)(0)
        Catch nfe As ArgumentOutOfRangeException
        Catch nfe As System.Exception
            MessageBox.Show(nfe.Message, "Show ReviewType", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End Try
        If res Is Nothing Then
            res = New ReviewType
        End If
        ChangeReviewType(Nothing, New ReviewTypeEventArgs(res))
    End Sub

    ''' <summary>
    ''' Unlike MoveToNext, any failure here, including a query error, silently yields a blank
    ''' ReviewType.
    ''' </summary>
    Public Overrides Sub MoveToPrevious()
        Dim facade As New ReviewTypeFacade()
        ' Descending order makes row 0 the nearest lower ID. For ID 7 the clause is the ID column,
        ' then "<7 ORDER BY", the ID column and DESC, so row 0 is 6 if that row exists.
        Dim sqlClause As String = Columns.ReviewType.ReviewTypeIDColumn & "<" & ReviewType.ReviewTypeID.ToString & " ORDER BY " & Columns.ReviewType.ReviewTypeIDColumn & " DESC"
        Dim res As ReviewType = Nothing
        Try
            res = facade.GetReviewTypeListWhere(sqlClause)(0)
        Catch nfe As System.Exception
        End Try
        If res Is Nothing Then
            res = New ReviewType
        End If
        ChangeReviewType(Nothing, New ReviewTypeEventArgs(res))
    End Sub

    ''' <summary>
    ''' Exceptions are reported in a message box rather than
    ''' passed to the caller.
    ''' </summary>
    Public Overrides Sub Save()
        Try
            SaveReviewType()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Show ReviewType", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    
    ''' <summary>
    ''' Does nothing when there is no review type. When validation rejects it, this throws with
    ''' Errors appended, and Save reports the exception in a message box.
    ''' </summary>
    Private Sub SaveReviewType()
        If m_ReviewType Is Nothing Then Return
        ValidateReviewType()
        If Not m_IsValid Then Throw New Exception("An error occured while attempting to save information!" & Environment.NewLine & m_Errors)
        Dim facade As New ReviewTypeFacade
        ' A positive ID means the row already exists and is updated. Otherwise the row is inserted
        ' and the returned ID is stored, so a repeated Save updates it rather than inserting a
        ' duplicate.
        If m_ReviewType.ReviewTypeID > 0 Then
            facade.UpdateReviewType(m_ReviewType)
        Else
            m_ReviewType.ReviewTypeID = facade.InsertReviewType(m_ReviewType)
        End If
        ' Runs only after the review type is written. If the attached review fails validation or
        ' writing, the exception comes with the review type already stored.
        SaveReview()
    End Sub
    
    Private Sub SaveReview()
        If m_Review Is Nothing Then Return
        ValidateReview()
        If Not m_IsValid Then Throw New Exception("An error occured while attempting to save information!" & Environment.NewLine & m_Errors)
        Dim facade As New ReviewFacade
        ' Uses the same rule: a positive ID is updated, otherwise the review is inserted and the
        ' new ID is kept.
        If m_Review.ReviewID > 0 Then
            facade.UpdateReview(m_Review)
        Else
            m_Review.ReviewID = facade.InsertReview(m_Review)
        End If
    End Sub

    ''' <summary>
    ''' Handlers reject by setting Cancel and may describe the problem in Errors, which is
    ''' appended to the save error message. Each pass sets IsValid to False first. Only an
    ''' uncancelled pass sets it to True.
    ''' </summary>
    Private Sub ValidateReviewType()
        Dim ce As New CancelEventArgs(False)
        RaiseEvent ReviewTypeValidating(Me, ce)
        m_IsValid = False
        If ce.Cancel Then Return
        m_IsValid = True
    End Sub
    
    ''' <summary>
    ''' Uses the same pass rule as ValidateReviewType, but through ReviewValidating, so handlers can
    ''' check the attached review separately.
    ''' </summary>
    Private Sub ValidateReview()
        Dim ce As New CancelEventArgs(False)
        RaiseEvent ReviewValidating(Me, ce)
        m_IsValid = False
        If ce.Cancel Then Return
        m_IsValid = True
    End Sub


#End Region

#Region " Events "

    ''' <summary>
    ''' Protected events for the derived form. The Changed events are raised after state updates,
    ''' and the Validating events let the form cancel a save.
    ''' </summary>
    Protected Event ReviewTypeChanged As ReviewTypeEventHandler
    Protected Event FilterChanged As EventHandler(Of FilterEventArgs)
    Protected Event ReviewTypeValidating As EventHandler(Of System.ComponentModel.CancelEventArgs)

    Protected Event ReviewValidating As EventHandler(Of System.ComponentModel.CancelEventArgs)
#End Region

End Class
