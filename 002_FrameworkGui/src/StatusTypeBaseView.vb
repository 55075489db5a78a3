' Base view for browsing and editing StatusType records. NotifyChange routes StatusType and filter
' arguments to handlers that store the value, rebind the editors and re-raise protected events.
' The move and delete methods step through StatusTypeFacade by StatusTypeID. A Status can also be
' held; it starts as Nothing and is set only through the protected property or ChangeStatus. Save
' validates and writes the StatusType, then validates and writes that Status if one is set. Both
' results go through the one IsValid flag.
Imports Common
Imports Common.Business
Imports Database
Imports System.ComponentModel

Public Class StatusTypeBaseView
    Inherits BaseView

#Region "Members"
	Private m_Editors As List(Of IEditorControl)
	Private m_StatusType As Common.Business.StatusType = Nothing
	''' <summary>
	''' Starts as Nothing. While it stays Nothing, SaveStatus returns without saving anything.
	''' </summary>
	Private m_Status As Common.Business.Status = Nothing
	''' <summary>
	''' Written by both ValidateStatusType and ValidateStatus, so it holds only the result of
	''' whichever ran last.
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
	Protected Property StatusType() As Common.Business.StatusType
		Get
			Return m_StatusType
		End Get
		Set(ByVal value As Common.Business.StatusType)
			m_StatusType = value
		End Set
	End Property

	<Browsable(False)> _
	Protected Property Status() As Common.Business.Status
		Get
			Return m_Status
		End Get
		Set(ByVal value As Common.Business.Status)
			m_Status = value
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

#Region "Delegates"
	Public Delegate Sub TaskDelegate()
#End Region

#Region "Events"
	Protected Event StatusTypeChanged As StatusTypeEventHandler
	Protected Event FilterChanged As EventHandler(Of FilterEventArgs)
	Protected Event StatusTypeValidating As EventHandler(Of CancelEventArgs)
	Protected Event StatusValidating As EventHandler(Of CancelEventArgs)
#End Region

#Region "Constructors"
	Public Sub New()
		' An empty StatusType from the start lets the move methods read StatusTypeID before any
		' record is loaded.
		m_StatusType = New Common.Business.StatusType
		m_Editors = New List(Of IEditorControl)

		InitializeClass()
	End Sub

#End Region

#Region "Public Methods"
	Public Overridable Sub InitializeView()

	End Sub

	''' <summary>
	''' Replaces the current StatusType, rebinds every editor, then raises StatusTypeChanged. An
	''' editor that throws while binding is skipped, so the rest still bind and the event still
	''' fires.
	''' </summary>
	Private Sub ChangeStatusType(ByVal sender As Object, ByVal e As StatusTypeEventArgs)
		m_StatusType = e.StatusType
		For Each editor As IEditorControl In m_Editors
			Try
				editor.DataBind(m_StatusType)
			Catch ex As Exception
			End Try
		Next
		RaiseEvent StatusTypeChanged(sender, e)
	End Sub

	''' <summary>
	''' Only stores the Status. Editors are not rebound and no event is raised.
	''' </summary>
	Private Sub ChangeStatus(ByVal sender As Object, ByVal e As StatusEventArgs)
		m_Status = e.Status
	End Sub

	Private Sub ChangeFilter(ByVal sender As Object, ByVal e As FilterEventArgs)
		m_Filter = CStr(e.Filter)
		RaiseEvent FilterChanged(sender, e)
	End Sub

	Public Overrides Sub NotifyChange(ByVal sender As Object, ByVal e As ChangeEventArgs)
		' This compares exact runtime types. Derived argument classes and every other argument
		' type are ignored.
		If e.ObjectEventArgs.GetType Is GetType(StatusTypeEventArgs) Then
			ChangeStatusType(sender, CType(e.ObjectEventArgs, StatusTypeEventArgs))
		ElseIf e.ObjectEventArgs.GetType Is GetType(FilterEventArgs) Then
			ChangeFilter(sender, CType(e.ObjectEventArgs, FilterEventArgs))
		End If
	End Sub

	Public Overrides Sub Delete()
		If m_StatusType Is Nothing Then Exit Sub
		' Nothing is deleted unless the user answers Yes. MoveToNext then steps from the deleted
		' StatusTypeID, still held in m_StatusType, to a higher one or to an empty StatusType.
		If ConfirmDelete() = DialogResult.Yes Then
		Dim facade As New Database.StatusTypeFacade
			facade.DeleteStatusType(m_StatusType.StatusTypeID)
			MoveToNext()
		End If
	End Sub

	Private Function ConfirmDelete() As DialogResult
		Dim message As String = "You are about to delete this statustype from the database.  " + Environment.NewLine + _
		 "Are you sure that you want to do this?"
		Return MessageBox.Show(message, "Delete", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation)
	End Function

	Public Overrides Sub MoveToNext()
		Dim facade As New StatusTypeFacade
		Dim whereClause As String
		' With a current StatusTypeID of 2, this is the StatusTypeID column name followed by >2.
		' There is no ORDER BY, so which higher row is element 0 is left to the query.
		whereClause = Columns.StatusType.StatusTypeIDColumn + ">" + m_StatusType.StatusTypeID.ToString
		Dim found As Common.Business.StatusType = Nothing
		' An empty result leaves found as Nothing, so the view falls back to a new, empty
		' StatusType. A query error is shown and the current record kept.
		Try
			found = facade.GetStatusTypeListWhere(whereClause)(0)
		Catch ex As ArgumentOutOfRangeException
		Catch ex As Exception
			MessageBox.Show(ex.Message, "Show StatusType", MessageBoxButtons.OK, MessageBoxIcon.Error)
			Return
		End Try
		If found Is Nothing Then
			found = New Common.Business.StatusType
		End If
		ChangeStatusType(Nothing, New StatusTypeEventArgs(found))
	End Sub

	Public Overrides Sub MoveToPrevious()
		Dim facade As New StatusTypeFacade
		Dim whereClause As String
		' The descending order puts the nearest lower id first. For example, with ids 1 and 2 and
		' a current id of 4, element 0 is 2 when the facade applies the clause as written.
		whereClause = Columns.StatusType.StatusTypeIDColumn + "<" + m_StatusType.StatusTypeID.ToString & " ORDER BY " & Columns.StatusType.StatusTypeIDColumn & " DESC"
		Dim found As Common.Business.StatusType = Nothing
		' Any exception here, an empty result included, leaves found as Nothing. No error is shown
		' and the view moves to an empty StatusType.
		Try
			found = facade.GetStatusTypeListWhere(whereClause)(0)
		Catch ex As Exception
		End Try
		If found Is Nothing Then
			found = New Common.Business.StatusType
		End If
		ChangeStatusType(Nothing, New StatusTypeEventArgs(found))
	End Sub

	Public Overrides Sub Save()
		Try
			SaveStatusType()
		Catch ex As Exception
			MessageBox.Show(ex.Message, "Show StatusType", MessageBoxButtons.OK, MessageBoxIcon.Error)
		End Try
	End Sub

	''' <summary>
	''' If the StatusType saves but the Status then fails validation, the StatusType stays written
	''' and Save shows the Status error.
	''' </summary>
	Private Sub SaveStatusType()
		If StatusType Is Nothing Then Exit Sub
		ValidateStatusType()
		If Not (IsValid) Then
			Throw New Exception("An error occured while attempting to save information!" + Environment.NewLine + Errors)
		End If

		Dim facade As New StatusTypeFacade
		' An id of 0 or below counts as new. InsertStatusType's return value is written back, so
		' saving again updates the row instead of inserting another.
		If StatusType.StatusTypeID > 0 Then
			facade.UpdateStatusType(StatusType)
		Else
			StatusType.StatusTypeID = facade.InsertStatusType(StatusType)
		End If
		' The Status is saved second, and only when the StatusType save did not throw.
		SaveStatus()
	End Sub

	Private Sub SaveStatus()
		If Status Is Nothing Then Exit Sub
		ValidateStatus()
		If Not (IsValid) Then
			Throw New Exception("An error occured while attempting to save information!" + Environment.NewLine + Errors)
		End If

		Dim facade As New StatusFacade
		' A StatusID of 0 or below is inserted and receives the returned id; otherwise the
		' existing row is updated.
		If Status.StatusID > 0 Then
			facade.UpdateStatus(Status)
		Else
			Status.StatusID = facade.InsertStatus(Status)
		End If
	End Sub
#End Region

#Region "Private Methods"
	Private Sub ValidateStatusType()
		' Cancel starts False, so with no handler, or none that sets Cancel, the StatusType counts
		' as valid.
		Dim e As New System.ComponentModel.CancelEventArgs(False)
		RaiseEvent StatusTypeValidating(Me, e)
		If e.Cancel Then
			m_IsValid = False
			Exit Sub
		End If
		m_IsValid = True
	End Sub

	''' <summary>
	''' Follows the same rule but is raised through StatusValidating. Its result replaces the
	''' StatusType result in m_IsValid.
	''' </summary>
	Private Sub ValidateStatus()
		Dim e As New System.ComponentModel.CancelEventArgs(False)
		RaiseEvent StatusValidating(Me, e)
		If e.Cancel Then
			m_IsValid = False
			Exit Sub
		End If
		m_IsValid = True
	End Sub
#End Region
End Class
