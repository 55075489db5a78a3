' Provides the same single-record editing cycle for Target rows through TargetFacade. The current
' Target flows from NotifyChange, Delete or navigation into ChangeTarget. ChangeTarget binds it
' into every editor in Editors and then raises TargetChanged. Save raises TargetValidating, then
' updates or inserts depending on TargetID, and shows any failure in a message box.
Imports System.Windows.Forms

Imports Framework
Imports Common
Imports Framework.Context
Imports Database
Imports Common.Business

Public Class TargetBaseView
	Inherits BaseView


	''' <summary>
	''' Editors added by derived views are rebound each time the current Target changes.
	''' </summary>
	Private m_Editors As List(Of IEditorControl)
	''' <summary>
	''' Starts as a new blank Target, so TargetID can be read by MoveToNext and MoveToPrevious
	''' straight after construction.
	''' </summary>
	Private m_Target As Target = Nothing
	Private m_IsValid As Boolean
	Private m_Errors As String
	''' <summary>
	''' Last filter text received through FilterEventArgs; FilterChanged reports each change.
	''' </summary>
	Private m_Filter As String


	Public Sub New()
		MyBase.New()

		m_Target = New Target()
		m_Editors = New List(Of IEditorControl)

		InitializeClass()
	End Sub


	<System.ComponentModel.Browsable(False)> _
	Protected ReadOnly Property Editors() As List(Of IEditorControl)
		Get
			Return m_Editors
		End Get
	End Property

	<System.ComponentModel.Browsable(False)> _
	Protected Property Target() As Target
		Get
			Return m_Target
		End Get
		Set(ByVal Value As Target)
			m_Target = Value
		End Set
	End Property

	<System.ComponentModel.Browsable(False)> _
	Public Property IsValid() As Boolean
		Get
			Return m_IsValid
		End Get
		Set(ByVal Value As Boolean)
			m_IsValid = Value
		End Set
	End Property

	<System.ComponentModel.Browsable(False)> _
	Protected Property Filter() As String
		Get
			Return m_Filter
		End Get
		Set(ByVal Value As String)
			m_Filter = Value
		End Set
	End Property

	<System.ComponentModel.Browsable(False)> _
	Protected Property Errors() As String
		Get
			Return m_Errors
		End Get
		Set(ByVal Value As String)
			m_Errors = Value
		End Set
	End Property


	Protected Event TargetChanged As TargetEventHandler
	Protected Event FilterChanged As EventHandler(Of FilterEventArgs)
	''' <summary>
	''' A handler that sets Cancel makes SaveTarget throw before the facade is called.
	''' </summary>
	Protected Event TargetValidating As EventHandler(Of System.ComponentModel.CancelEventArgs)

	''' <summary>
	''' Empty overridable hook for derived views.
	''' </summary>
	Public Overridable Sub InitializeView()
	End Sub

	Private Sub ChangeTarget(ByVal sender As Object, ByVal e As TargetEventArgs)
		m_Target = e.Target

		' Exceptions from a single editor are swallowed one by one, so one failing editor does not
		' keep the others from showing the new Target.
		For Each editor As IEditorControl In m_Editors
			Try
				editor.Databind(m_Target)

			Catch ex As Exception


			End Try
		Next

		RaiseEvent TargetChanged(sender, e)
	End Sub

	Private Sub ChangeFilter(ByVal sender As Object, ByVal e As FilterEventArgs)

		m_Filter = e.Filter

		RaiseEvent FilterChanged(sender, e)
	End Sub

	Public Overrides Sub NotifyChange(ByVal sender As Object, ByVal e As ChangeEventArgs)
		' Only these two exact args types are handled; anything else passed through NotifyChange
		' leaves the view unchanged.
		If (e.ObjectEventArgs.GetType() Is GetType(TargetEventArgs)) Then
			ChangeTarget(sender, CType(e.ObjectEventArgs, TargetEventArgs))

		ElseIf (e.ObjectEventArgs.GetType() Is GetType(FilterEventArgs)) Then
			ChangeFilter(sender, CType(e.ObjectEventArgs, FilterEventArgs))
		End If
	End Sub

	Public Overrides Sub Delete()
		If m_Target Is Nothing Then
			Return
		End If

		Dim result As DialogResult = ConfirmDelete()

		If (result = DialogResult.Yes) Then

			Dim tf As New Database.TargetFacade()
			tf.DeleteTarget(m_Target.TargetID)

			' The removed Target still carries its ID, so this moves to a row with a higher
			' TargetID, or to a blank Target when none is found.
			MoveToNext()
		End If
	End Sub

	Private Function ConfirmDelete() As DialogResult
		Dim message As String = "You are about to delete this target from the database.  " & _
								Environment.NewLine & "Are you sure that you want to do this?"
		Return MessageBox.Show(message, "Delete", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation)
	End Function

	Public Overrides Sub MoveToNext()
		Dim tf As New Database.TargetFacade()

		' No ordering is given, so the row returned first among higher IDs depends on the facade.
		Dim whereClause As String = Database.Columns.Target.TargetIDColumn & ">" & m_Target.TargetID.ToString()
		Dim targetNext As Target = Nothing

		Try
			' An empty list throws ArgumentOutOfRangeException at index 0 and is treated as "no
			' next row"; other errors show a message and leave the current Target in place.
			targetNext = tf.GetTargetListWhere(whereClause)(0)

		Catch e As ArgumentOutOfRangeException
		Catch e As Exception
			MessageBox.Show(e.Message, "Show Target", MessageBoxButtons.OK, MessageBoxIcon.Error)
			Return
		End Try

		If targetNext Is Nothing Then
			targetNext = New Target()
		End If

		ChangeTarget(Nothing, New TargetEventArgs(targetNext))
	End Sub

	Public Overrides Sub MoveToPrevious()
		Dim tf As New Database.TargetFacade()

		' For TargetID 5 this requests IDs below 5 in descending order, so index 0 is the nearest
		' lower ID, such as 4 or 3.
		Dim whereClause As String = Database.Columns.Target.TargetIDColumn & "<" & m_Target.TargetID.ToString() & " ORDER BY " & Database.Columns.Target.TargetIDColumn & " DESC"
		Dim targetPrevious As Target = Nothing

		Try
			' All exceptions are caught here, so both an empty result and a query error end in a
			' blank Target.
			targetPrevious = tf.GetTargetListWhere(whereClause)(0)

		Catch e As Exception

		End Try

		If targetPrevious Is Nothing Then
			targetPrevious = New Target()
		End If

		ChangeTarget(Nothing, New TargetEventArgs(targetPrevious))
	End Sub

	Public Overrides Sub Save()
		Try
			SaveTarget()

		Catch ex As System.Exception
			MessageBox.Show(ex.Message, "Show Target", MessageBoxButtons.OK, MessageBoxIcon.Error)
		End Try
	End Sub


	Private Sub SaveTarget()
		If m_Target Is Nothing Then
			Return
		End If

		ValidateTarget()

		If Not m_IsValid Then
			Throw New Exception("An error occured while attempting to save information!" & Environment.NewLine & m_Errors)
		End If

		Dim tf As New Database.TargetFacade()

		' A positive TargetID means the row exists and is updated. Otherwise the insert returns
		' the new ID, which is kept so that later saves update that row.
		If m_Target.TargetID > 0 Then
			tf.UpdateTarget(m_Target)

		Else
			m_Target.TargetID = tf.InsertTarget(m_Target)
		End If
	End Sub

	Private Sub ValidateTarget()
		' With no subscribers Cancel stays False and validation passes.
		Dim e As New System.ComponentModel.CancelEventArgs(False)
		RaiseEvent TargetValidating(Me, e)

		m_IsValid = False
		If e.Cancel Then
			Return
		End If

		m_IsValid = True
	End Sub


	Public Delegate Sub TaskDelegate()
End Class
