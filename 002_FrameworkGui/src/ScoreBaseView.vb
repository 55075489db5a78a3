' Base view for browsing and editing Score records one at a time. It holds the current Score,
' pushes it to every registered editor and steps, saves and deletes through ScoreFacade. Changes
' arrive through NotifyChange, which routes Score arguments to ChangeScore and filter arguments to
' ChangeFilter. Each of those re-raises its own protected event for subclasses. Save raises
' ScoreValidating first and writes only when no handler cancels. Delete and successful moves hand
' the new record to ChangeScore, so the editors are rebound to it.
Imports Common
Imports Common.Business
Imports Database
Imports System.ComponentModel

Public Class ScoreBaseView
    Inherits BaseView

#Region "Members"
	''' <summary>
	''' Filled by subclasses; ChangeScore binds each editor in it to the current Score.
	''' </summary>
	Private m_Editors As List(Of IEditorControl)
	Private m_Score As Common.Business.Score = Nothing
	''' <summary>
	''' Result of the most recent ValidateScore call; SaveScore reads it straight after validating.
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
	Protected Property Score() As Common.Business.Score
		Get
			Return m_Score
		End Get
		Set(ByVal value As Common.Business.Score)
			m_Score = value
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

	''' <summary>
	''' Appended to the save-failure message. Nothing in this class writes it, so it holds whatever
	''' a subclass has set.
	''' </summary>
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

#Region "Delegates"
	Public Delegate Sub TaskDelegate()
#End Region

#Region "Events"
	Protected Event ScoreChanged As ScoreEventHandler
	Protected Event FilterChanged As EventHandler(Of FilterEventArgs)
	Protected Event ScoreValidating As EventHandler(Of CancelEventArgs)
#End Region

#Region "Constructors"
	Public Sub New()
		' Starting with an empty Score lets MoveToNext and MoveToPrevious read ScoreID before any
		' record has been loaded.
		m_Score = New Common.Business.Score
		m_Editors = New List(Of IEditorControl)

		InitializeClass()
	End Sub

#End Region

#Region "Public Methods"
	Public Overridable Sub InitializeView()

	End Sub

	''' <summary>
	''' Replaces the current Score, rebinds every editor, then raises ScoreChanged. An editor that
	''' throws while binding is passed over, so the remaining editors still bind and the event still
	''' fires.
	''' </summary>
	Private Sub ChangeScore(ByVal sender As Object, ByVal e As ScoreEventArgs)
		m_Score = e.Score
		For Each editor As IEditorControl In m_Editors
			Try
				editor.DataBind(m_Score)
			Catch ex As Exception
			End Try
		Next
		RaiseEvent ScoreChanged(sender, e)
	End Sub

	Private Sub ChangeFilter(ByVal sender As Object, ByVal e As FilterEventArgs)
		m_Filter = CStr(e.Filter)
		RaiseEvent FilterChanged(sender, e)
	End Sub

	Public Overrides Sub NotifyChange(ByVal sender As Object, ByVal e As ChangeEventArgs)
		' This matches the exact runtime type, so a class derived from ScoreEventArgs or
		' FilterEventArgs is ignored. Any other argument type is ignored too.
		If e.ObjectEventArgs.GetType Is GetType(ScoreEventArgs) Then
			ChangeScore(sender, CType(e.ObjectEventArgs, ScoreEventArgs))
		ElseIf e.ObjectEventArgs.GetType Is GetType(FilterEventArgs) Then
			ChangeFilter(sender, CType(e.ObjectEventArgs, FilterEventArgs))
		End If
	End Sub

	Public Overrides Sub Delete()
		If m_Score Is Nothing Then Exit Sub
		' Nothing is deleted unless the user answers Yes. MoveToNext then uses the deleted
		' record's ScoreID, still held in m_Score. Deleting id 7 therefore moves to a record above
		' 7, or to an empty Score if there is none.
		If ConfirmDelete() = DialogResult.Yes Then
		Dim facade As New Database.ScoreFacade
			facade.DeleteScore(m_Score.ScoreID)
			MoveToNext()
		End If
	End Sub

	Private Function ConfirmDelete() As DialogResult
		Dim message As String = "You are about to delete this score from the database.  " + Environment.NewLine + _
		 "Are you sure that you want to do this?"
		Return MessageBox.Show(message, "Delete", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation)
	End Function

	Public Overrides Sub MoveToNext()
		Dim facade As New ScoreFacade
		Dim whereClause As String
		' With a current ScoreID of 5, this is the ScoreID column name followed by >5. The clause
		' has no ORDER BY, so which higher record comes first is left to the query.
		whereClause = Columns.Score.ScoreIDColumn + ">" + m_Score.ScoreID.ToString
		Dim found As Common.Business.Score = Nothing
		' An empty result leaves found as Nothing, so the view falls back to a new, empty
		' Score. A query error is shown and the current record kept.
		Try
			found = facade.GetScoreListWhere(whereClause)(0)
		Catch ex As ArgumentOutOfRangeException
		Catch ex As Exception
			MessageBox.Show(ex.Message, "Show Score", MessageBoxButtons.OK, MessageBoxIcon.Error)
			Return
		End Try
		If found Is Nothing Then
			found = New Common.Business.Score
		End If
		ChangeScore(Nothing, New ScoreEventArgs(found))
	End Sub

	Public Overrides Sub MoveToPrevious()
		Dim facade As New ScoreFacade
		Dim whereClause As String
		' When the facade applies this clause as written, element 0 is the highest id below the
		' current one. For example, with ids 2 and 4 present and a current id of 5, it is 4.
		whereClause = Columns.Score.ScoreIDColumn + "<" + m_Score.ScoreID.ToString & " ORDER BY " & Columns.Score.ScoreIDColumn & " DESC"
		Dim found As Common.Business.Score = Nothing
		' Any exception here, an empty result included, leaves found as Nothing. Unlike
		' MoveToNext, no error is shown and the view moves to an empty Score.
		Try
			found = facade.GetScoreListWhere(whereClause)(0)
		Catch ex As Exception
		End Try
		If found Is Nothing Then
			found = New Common.Business.Score
		End If
		ChangeScore(Nothing, New ScoreEventArgs(found))
	End Sub

	Public Overrides Sub Save()
		Try
			SaveScore()
		Catch ex As Exception
			MessageBox.Show(ex.Message, "Show Score", MessageBoxButtons.OK, MessageBoxIcon.Error)
		End Try
	End Sub

	Private Sub SaveScore()
		' Validation must run first because IsValid reflects only the latest ValidateScore call.
		' The exception thrown below is caught and shown by Save.
		If Score Is Nothing Then Exit Sub
		ValidateScore()
		If Not (IsValid) Then
			Throw New Exception("An error occured while attempting to save information!" + Environment.NewLine + Errors)
		End If

		Dim facade As New ScoreFacade
		' An id of 0 or below counts as new. InsertScore's return value is written back into
		' ScoreID, so saving the same record again updates it rather than inserting a second row.
		If Score.ScoreID > 0 Then
			facade.UpdateScore(Score)
		Else
			Score.ScoreID = facade.InsertScore(Score)
		End If
	End Sub
#End Region

#Region "Private Methods"
	Private Sub ValidateScore()
		' Cancel starts False, so with no handler attached, or none that sets Cancel, the score
		' counts as valid.
		Dim e As New System.ComponentModel.CancelEventArgs(False)
		RaiseEvent ScoreValidating(Me, e)
		If e.Cancel Then
			m_IsValid = False
			Exit Sub
		End If
		m_IsValid = True
	End Sub
#End Region
End Class
