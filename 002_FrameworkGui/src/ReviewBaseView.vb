' Keeps one Review as the current record of a maintenance view and keeps the registered editor
' controls bound to it. NotifyChange sends review and filter payloads to handlers, which update
' the shared fields and raise protected events for the derived form. Navigation asks the review
' facade for the neighbouring ID and sends the result through the same change path, so the editors
' rebind on each move. Saving first checks the review through cancellable events, then writes it,
' then writes any attached Score; IsValid and Errors carry the outcome from each check to its save
' step.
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
''' Encapsulates the logic behind maintaining a <see cref="Review">review</see>.  
''' This class is intended to be inherited from for human interface purposes 
''' (i.e.  a Form, WebPage, etc).
''' </summary>
''' -----------------------------------------------------------------------------
Public Class ReviewBaseView
    Inherits BaseView

#Region " Private Members "

    ''' <summary>
    ''' Editors that are rebound on each review change. Derived views can add to this list through
    ''' the read-only Editors property, which returns this same list instance.
    ''' </summary>
    Private m_Editors As List(Of IEditorControl)
    ''' <summary>
    ''' The constructor replaces this with a blank Review, so navigation and Delete can read it
    ''' before any record is loaded.
    ''' </summary>
    Private m_Review As Review = Nothing
    Private m_Score As Score = Nothing
    ''' <summary>
    ''' Each validation pass writes this, and the save step that ran the pass reads it right
    ''' afterwards.
    ''' </summary>
    Private m_IsValid As Boolean
    ''' <summary>
    ''' Derived code sets this through Errors. It is placed after a newline in the message thrown
    ''' when validation fails.
    ''' </summary>
    Private m_Errors As String
    Private m_Filter As String

#End Region

#Region " Public Interface "

    Public Sub New()
        MyBase.New()
        m_Review = New Review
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
    Protected Property Review() As Review
        Get
            Return m_Review
        End Get
        Set(ByVal Value As Review)
            m_Review = Value
        End Set
    End Property

    <Browsable(False)> _
    Protected Property Score() As Score
        Get
            Return m_Score
        End Get
        Set(ByVal Value As Score)
            m_Score = Value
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
    ''' Replaces the current review, binds each editor to it, and then raises ReviewChanged. If an
    ''' editor's Databind throws, that editor is skipped and the rest still bind, and the event is
    ''' raised either way.
    ''' </summary>
    Private Sub ChangeReview(ByVal sender As Object, ByVal e As ReviewEventArgs)
        m_Review = e.Review
        For Each editor As IEditorControl In m_Editors
            Try
                editor.Databind(m_Review)
            Catch ex As Exception
            End Try
        Next
        ' Navigation passes Nothing as the sender, so handlers cannot rely on it to find the
        ' source.
        RaiseEvent ReviewChanged(sender, e)
    End Sub
    
    Private Sub ChangeScore(ByVal sender As Object, ByVal e As ScoreEventArgs)
        m_Score = e.Score
    End Sub
    
    Private Sub ChangeFilter(ByVal sender As Object, ByVal e As FilterEventArgs)
        m_Filter = CType(e.Filter, String)
        RaiseEvent FilterChanged(sender, e)
    End Sub

    Public Overrides Sub NotifyChange(ByVal sender As Object, ByVal e As ChangeEventArgs)
        ' Compares exact runtime types, so subclasses of these argument types are ignored, and so
        ' is any other payload.
        If e.ObjectEventArgs.GetType Is GetType(ReviewEventArgs) Then
            ChangeReview(sender, CType(e.ObjectEventArgs, ReviewEventArgs))
        ElseIf e.ObjectEventArgs.GetType Is GetType(FilterEventArgs) Then
            ChangeFilter(sender, CType(e.ObjectEventArgs, FilterEventArgs))
        End If
    End Sub

    Public Overrides Sub Delete()
        If Review Is Nothing Then Exit Sub
        If ConfirmDelete() = Windows.Forms.DialogResult.Yes Then

            Dim rfacade As New ReviewFacade()
            ' MoveToNext then reads the ID still held in m_Review. The view moves to the next
            ' higher review, or to a blank one if the deleted row had the highest ID.
            rfacade.DeleteReview(m_Review.ReviewID)

            MoveToNext()
        End If
    End Sub

    Private Function ConfirmDelete() As DialogResult
        Dim msg As String = "You are about to delete this review from the database.  " & Environment.NewLine & "Are you sure that you want to do this?"
        Return MessageBox.Show(msg, "Delete", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation)
    End Function

    ''' <summary>
    ''' Asks for reviews with an ID greater than the current one and takes the first row
    ''' returned. For ID 42 the clause is the ID column followed by "&gt;42". An empty list
    ''' leaves res as Nothing, and a blank Review is shown instead, so the current record is
    ''' never Nothing after a move. A failed query is shown and the record kept.
    ''' </summary>
    Public Overrides Sub MoveToNext()
        Dim facade As New ReviewFacade()
        Dim sqlClause As String = Columns.Review.ReviewIDColumn & ">" & Review.ReviewID.ToString
        Dim res As Review = Nothing
        Try
            ' The ArgumentOutOfRangeException catch must stay above the general one. If the order
            ' were reversed, the empty-list case would also show an error box and return.
            res = facade.GetReviewListWhere(sqlClause)(0)
        Catch nfe As ArgumentOutOfRangeException
        Catch nfe As System.Exception
            MessageBox.Show(nfe.Message, "Show Review", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End Try
        If res Is Nothing Then
            res = New Review()
        End If
        ChangeReview(Nothing, New ReviewEventArgs(res))
    End Sub

    ''' <summary>
    ''' Unlike MoveToNext, any failure here, including a query error, falls through without a
    ''' message to a blank Review.
    ''' </summary>
    Public Overrides Sub MoveToPrevious()
        Dim facade As New ReviewFacade()
        ' Descending order puts the nearest lower ID first. For ID 42 the clause is the ID column,
        ' then "<42 ORDER BY", the ID column and DESC, so row 0 is 41 if it exists.
        Dim sqlClause As String = Columns.Review.ReviewIDColumn & "<" & Review.ReviewID.ToString & " ORDER BY " & Columns.Review.ReviewIDColumn & " DESC"
        Dim res As Review = Nothing
        Try
            res = facade.GetReviewListWhere(sqlClause)(0)
        Catch nfe As System.Exception
        End Try
        If res Is Nothing Then
            res = New Review()
        End If
        ChangeReview(Nothing, New ReviewEventArgs(res))
    End Sub

    ''' <summary>
    ''' Exceptions are shown in a message box instead of
    ''' propagating to the caller.
    ''' </summary>
    Public Overrides Sub Save()
        Try
            SaveReview()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Show Review", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    
    ''' <summary>
    ''' Does nothing when there is no review. A rejected review throws with Errors appended to the
    ''' message, and Save turns that exception into a message box.
    ''' </summary>
    Private Sub SaveReview()
        If m_Review Is Nothing Then Return
        ValidateReview()
        If Not m_IsValid Then Throw New Exception("An error occured while attempting to save information!" & Environment.NewLine & m_Errors)
        Dim facade As New ReviewFacade
        ' An ID above zero marks a stored row to update. Zero or below means insert, and the
        ' returned ID is kept, so a second save of the same object updates it instead of inserting
        ' it again.
        If m_Review.ReviewID > 0 Then
            facade.UpdateReview(m_Review)
        Else
            m_Review.ReviewID = facade.InsertReview(m_Review)
        End If
        ' Runs only after the review is written. If the score fails validation or writing, the
        ' exception comes with the review already saved.
        SaveScore()
    End Sub


    Private Sub SaveScore()
        If m_Score Is Nothing Then Return
        ValidateScore()
        If Not m_IsValid Then Throw New Exception("An error occured while attempting to save information!" & Environment.NewLine & m_Errors)
        Dim facade As New ScoreFacade
        If m_Score.ScoreID > 0 Then
            facade.UpdateScore(m_Score)
        Else
            m_Score.ScoreID = facade.InsertScore(m_Score)
        End If
    End Sub

    ''' <summary>
    ''' Handlers reject by setting Cancel. IsValid is assigned after the event returns, so the
    ''' Cancel flag alone decides its value.
    ''' </summary>
    Private Sub ValidateReview()
        Dim ce As New CancelEventArgs(False)
        RaiseEvent ReviewValidating(Me, ce)
        m_IsValid = False
        If ce.Cancel Then Return
        m_IsValid = True
    End Sub

    Private Sub ValidateScore()
        Dim ce As New CancelEventArgs(False)
        RaiseEvent ScoreValidating(Me, ce)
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
    Protected Event ReviewChanged As ReviewEventHandler
    Protected Event FilterChanged As EventHandler(Of FilterEventArgs)
    Protected Event ReviewValidating As EventHandler(Of CancelEventArgs)
    Protected Event ScoreValidating As EventHandler(Of CancelEventArgs)
#End Region

End Class
