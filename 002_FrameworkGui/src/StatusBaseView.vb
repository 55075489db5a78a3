' Base view for browsing and editing Status records. NotifyChange routes Status and filter
' arguments to handlers that store the value, rebind editors and re-raise protected events. The
' move and delete methods step through StatusFacade by StatusID. The view also holds an optional
' Day and Employee, both starting as Nothing. Save writes the Status, then the Day, then the
' Employee, validating each one first through its own event. All three share one IsValid flag, so
' each validation overwrites the previous result.
Imports Common
Imports Common.Business
Imports Database
Imports System.ComponentModel

Public Class StatusBaseView
    Inherits BaseView

#Region "Members"
	Private m_Editors As List(Of IEditorControl)
	Private m_Status As Common.Business.Status = Nothing
	''' <summary>
	''' Day and Employee stay Nothing until a subclass assigns them through the protected
	''' properties. While they are Nothing, SaveDay and SaveEmployee return without doing anything.
	''' </summary>
	Private m_Day As Common.Business.Day = Nothing
	Private m_Employee As Common.Business.Employee = Nothing
	''' <summary>
	''' Written by ValidateStatus, ValidateDay and ValidateEmployee in turn, so it describes only
	''' whichever of them ran last.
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
	Protected Property Status() As Common.Business.Status
		Get
			Return m_Status
		End Get
		Set(ByVal value As Common.Business.Status)
			m_Status = value
		End Set
	End Property

	<Browsable(False)> _
	Protected Property Day() As Common.Business.Day
		Get
			Return m_Day
		End Get
		Set(ByVal value As Common.Business.Day)
			m_Day = value
		End Set
	End Property

	<Browsable(False)> _
	Protected Property Employee() As Common.Business.Employee
		Get
			Return m_Employee
		End Get
		Set(ByVal value As Common.Business.Employee)
			m_Employee = value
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
	Protected Event StatusChanged As StatusEventHandler
	Protected Event FilterChanged As EventHandler(Of FilterEventArgs)
	Protected Event StatusValidating As EventHandler(Of CancelEventArgs)
	Protected Event DayValidating As EventHandler(Of CancelEventArgs)
	Protected Event EmployeeValidating As EventHandler(Of CancelEventArgs)
#End Region

#Region "Constructors"
	Public Sub New()
		' An empty Status from the start lets the move methods read StatusID before anything is
		' loaded. Day and Employee get no such default.
		m_Status = New Common.Business.Status
		m_Editors = New List(Of IEditorControl)

		InitializeClass()
	End Sub

#End Region

#Region "Public Methods"
	Public Overridable Sub InitializeView()

	End Sub

	''' <summary>
	''' Replaces the current Status, rebinds every editor, then raises StatusChanged. An editor that
	''' throws while binding is skipped, so the others still bind and the event still fires.
	''' </summary>
	Private Sub ChangeStatus(ByVal sender As Object, ByVal e As StatusEventArgs)
		m_Status = e.Status
		For Each editor As IEditorControl In m_Editors
			Try
				editor.DataBind(m_Status)
			Catch ex As Exception
			End Try
		Next
		RaiseEvent StatusChanged(sender, e)
	End Sub

	''' <summary>
	''' Only stores the Day. No editor is rebound and no event is raised.
	''' </summary>
	Private Sub ChangeDay(ByVal sender As Object, ByVal e As DayEventArgs)
		m_Day = e.Day
	End Sub

	Private Sub ChangeEmployee(ByVal sender As Object, ByVal e As EmployeeEventArgs)
		m_Employee = e.Employee
	End Sub

	Private Sub ChangeFilter(ByVal sender As Object, ByVal e As FilterEventArgs)
		m_Filter = CStr(e.Filter)
		RaiseEvent FilterChanged(sender, e)
	End Sub

	Public Overrides Sub NotifyChange(ByVal sender As Object, ByVal e As ChangeEventArgs)
		' This compares exact runtime types. Derived argument classes and every other argument
		' type fall through and are ignored.
		If e.ObjectEventArgs.GetType Is GetType(StatusEventArgs) Then
			ChangeStatus(sender, CType(e.ObjectEventArgs, StatusEventArgs))
		ElseIf e.ObjectEventArgs.GetType Is GetType(FilterEventArgs) Then
			ChangeFilter(sender, CType(e.ObjectEventArgs, FilterEventArgs))
		End If
	End Sub

	Public Overrides Sub Delete()
		If m_Status Is Nothing Then Exit Sub
		' Nothing is deleted unless the user answers Yes. MoveToNext then steps from the deleted
		' record's StatusID, still held in m_Status, to a higher one or to an empty Status.
		If ConfirmDelete() = DialogResult.Yes Then
		Dim facade As New Database.StatusFacade
			facade.DeleteStatus(m_Status.StatusID)
			MoveToNext()
		End If
	End Sub

	Private Function ConfirmDelete() As DialogResult
		Dim message As String = "You are about to delete this status from the database.  " + Environment.NewLine + _
		 "Are you sure that you want to do this?"
		Return MessageBox.Show(message, "Delete", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation)
	End Function

	Public Overrides Sub MoveToNext()
		Dim facade As New StatusFacade
		Dim whereClause As String
		' With a current StatusID of 12, this is the StatusID column name followed by >12. There
		' is no ORDER BY, so which higher row comes first is left to the query.
		whereClause = Columns.Status.StatusIDColumn + ">" + m_Status.StatusID.ToString
		Dim found As Common.Business.Status = Nothing
		' An empty result leaves found as Nothing, so the view falls back to a new, empty
		' Status. A query error is shown and the current record kept.
		Try
			found = facade.GetStatusListWhere(whereClause)(0)
		Catch ex As ArgumentOutOfRangeException
		Catch ex As Exception
			MessageBox.Show(ex.Message, "Show Status", MessageBoxButtons.OK, MessageBoxIcon.Error)
			Return
		End Try
		If found Is Nothing Then
			found = New Common.Business.Status
		End If
		ChangeStatus(Nothing, New StatusEventArgs(found))
	End Sub

	Public Overrides Sub MoveToPrevious()
		Dim facade As New StatusFacade
		Dim whereClause As String
		' The descending order puts the nearest lower id first. For example, with ids 3 and 9 and
		' a current id of 12, element 0 is 9 when the facade applies the clause as written.
		whereClause = Columns.Status.StatusIDColumn + "<" + m_Status.StatusID.ToString & " ORDER BY " & Columns.Status.StatusIDColumn & " DESC"
		Dim found As Common.Business.Status = Nothing
		' Any exception here, an empty result included, leaves found as Nothing. No error is shown
		' and the view moves to an empty Status.
		Try
			found = facade.GetStatusListWhere(whereClause)(0)
		Catch ex As Exception
		End Try
		If found Is Nothing Then
			found = New Common.Business.Status
		End If
		ChangeStatus(Nothing, New StatusEventArgs(found))
	End Sub

	Public Overrides Sub Save()
		Try
			SaveStatus()
		Catch ex As Exception
			MessageBox.Show(ex.Message, "Show Status", MessageBoxButtons.OK, MessageBoxIcon.Error)
		End Try
	End Sub

	''' <summary>
	''' When the Day or Employee later fails validation, the Status has already been inserted or
	''' updated by the time Save shows the error.
	''' </summary>
	Private Sub SaveStatus()
		If Status Is Nothing Then Exit Sub
		ValidateStatus()
		If Not (IsValid) Then
			Throw New Exception("An error occured while attempting to save information!" + Environment.NewLine + Errors)
		End If

		Dim facade As New StatusFacade
		' An id of 0 or below counts as new. The id returned by InsertStatus is stored back, so a
		' second Save updates the row instead of inserting another.
		If Status.StatusID > 0 Then
			facade.UpdateStatus(Status)
		Else
			Status.StatusID = facade.InsertStatus(Status)
		End If
		' Day is saved before Employee. An exception from SaveDay propagates to Save, so
		' SaveEmployee does not run.
		SaveDay
		SaveEmployee
	End Sub

	Private Sub SaveDay()
		If Day Is Nothing Then Exit Sub
		ValidateDay()
		If Not (IsValid) Then
			Throw New Exception("An error occured while attempting to save information!" + Environment.NewLine + Errors)
		End If

		Dim facade As New DayFacade
		' Same insert-or-update rule as for the Status: a DayID of 0 or below is inserted and
		' receives the returned id.
		If Day.DayID > 0 Then
			facade.UpdateDay(Day)
		Else
			Day.DayID = facade.InsertDay(Day)
		End If
	End Sub

	Private Sub SaveEmployee()
		If Employee Is Nothing Then Exit Sub
		ValidateEmployee()
		If Not (IsValid) Then
			Throw New Exception("An error occured while attempting to save information!" + Environment.NewLine + Errors)
		End If

		Dim facade As New EmployeeFacade
		' An EmployeeID of 0 or below is inserted, and the returned id is written back so a later
		' save updates it.
		If Employee.EmployeeID > 0 Then
			facade.UpdateEmployee(Employee)
		Else
			Employee.EmployeeID = facade.InsertEmployee(Employee)
		End If
	End Sub
#End Region

#Region "Private Methods"
	Private Sub ValidateStatus()
		' Cancel starts False, so with no handler, or none that sets Cancel, the Status counts as
		' valid.
		Dim e As New System.ComponentModel.CancelEventArgs(False)
		RaiseEvent StatusValidating(Me, e)
		If e.Cancel Then
			m_IsValid = False
			Exit Sub
		End If
		m_IsValid = True
	End Sub

	''' <summary>
	''' Follows the same rule as ValidateStatus but is raised through DayValidating, so a handler
	''' can reject the Day on its own. Its result replaces the Status result in m_IsValid.
	''' </summary>
	Private Sub ValidateDay()
		Dim e As New System.ComponentModel.CancelEventArgs(False)
		RaiseEvent DayValidating(Me, e)
		If e.Cancel Then
			m_IsValid = False
			Exit Sub
		End If
		m_IsValid = True
	End Sub

	Private Sub ValidateEmployee()
		Dim e As New System.ComponentModel.CancelEventArgs(False)
		RaiseEvent EmployeeValidating(Me, e)
		If e.Cancel Then
			m_IsValid = False
			Exit Sub
		End If
		m_IsValid = True
	End Sub
#End Region
End Class
