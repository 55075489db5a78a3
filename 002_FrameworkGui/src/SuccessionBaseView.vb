' Edits Succession records one at a time. It holds the current Succession, binds it into every
' registered editor, and maps Delete, MoveToNext, MoveToPrevious and Save onto SuccessionFacade
' calls. NotifyChange sends SuccessionEventArgs to ChangeSuccession and FilterEventArgs to
' ChangeFilter. Delete and both moves also end in ChangeSuccession, so editors and
' SuccessionChanged subscribers see each record that becomes current. Save raises
' SuccessionValidating first, and a handler that sets Cancel stops the write.
Imports System.Windows.Forms

Imports Framework
Imports Common
Imports Framework.Context
Imports Database
Imports Common.Business

Public Class SuccessionBaseView
	Inherits BaseView


	''' <summary>
	''' Derived views add editors here; each one is bound to every Succession that becomes current.
	''' </summary>
	Private m_Editors As List(Of IEditorControl)
	''' <summary>
	''' The constructor replaces this with a blank Succession, so navigation and Save have an object
	''' before any record is loaded.
	''' </summary>
	Private m_Succession As Succession = Nothing
	''' <summary>
	''' Holds the result of the most recent validation; ValidateSuccession resets it before each
	''' database write.
	''' </summary>
	Private m_IsValid As Boolean
	Private m_Errors As String
	Private m_Filter As String


	Public Sub New()
		MyBase.New()

		m_Succession = New Succession()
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
	Protected Property Succession() As Succession
		Get
			Return m_Succession
		End Get
		Set(ByVal Value As Succession)
			m_Succession = Value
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


	Protected Event SuccessionChanged As SuccessionEventHandler
	Protected Event FilterChanged As EventHandler(Of FilterEventArgs)
	''' <summary>
	''' Handlers set Cancel to True to block a save, and may put a reason into Errors, which
	''' SaveSuccession appends to the message it throws.
	''' </summary>
	Protected Event SuccessionValidating As EventHandler(Of System.ComponentModel.CancelEventArgs)

	''' <summary>
	''' Overridable hook that does nothing by default.
	''' </summary>
	Public Overridable Sub InitializeView()
	End Sub

	''' <summary>
	''' A failure in one editor's Databind is caught so that the remaining editors are still bound
	''' and SuccessionChanged is still raised.
	''' </summary>
	Private Sub ChangeSuccession(ByVal sender As Object, ByVal e As SuccessionEventArgs)
		m_Succession = e.Succession

		For Each editor As IEditorControl In m_Editors
			Try
				editor.Databind(m_Succession)

			Catch ex As Exception


			End Try
		Next

		RaiseEvent SuccessionChanged(sender, e)
	End Sub

	Private Sub ChangeFilter(ByVal sender As Object, ByVal e As FilterEventArgs)

		m_Filter = e.Filter

		RaiseEvent FilterChanged(sender, e)
	End Sub

	Public Overrides Sub NotifyChange(ByVal sender As Object, ByVal e As ChangeEventArgs)
		' Compares exact types, so a subclass of either args type matches neither branch, and any
		' other args type is ignored.
		If (e.ObjectEventArgs.GetType() Is GetType(SuccessionEventArgs)) Then
			ChangeSuccession(sender, CType(e.ObjectEventArgs, SuccessionEventArgs))

		ElseIf (e.ObjectEventArgs.GetType() Is GetType(FilterEventArgs)) Then
			ChangeFilter(sender, CType(e.ObjectEventArgs, FilterEventArgs))
		End If
	End Sub

	Public Overrides Sub Delete()
		If m_Succession Is Nothing Then
			Return
		End If

		Dim result As DialogResult = ConfirmDelete()

		If (result = DialogResult.Yes) Then

			Dim sf As New Database.SuccessionFacade()
			sf.DeleteSuccession(m_Succession.SuccessionID)

			' After the row is deleted, the current object still carries its ID, so MoveToNext
			' looks for IDs above it and shows the next record or a blank one.
			MoveToNext()
		End If
	End Sub

	Private Function ConfirmDelete() As DialogResult
		Dim message As String = "You are about to delete this succession from the database.  " & _
								Environment.NewLine & "Are you sure that you want to do this?"
		Return MessageBox.Show(message, "Delete", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation)
	End Function

	Public Overrides Sub MoveToNext()
		Dim sf As New Database.SuccessionFacade()

		' With current ID 12 this compares the ID column with >12; no ORDER BY is added, so which
		' later row comes first is left to the facade's query.
		Dim whereClause As String = Database.Columns.Succession.SuccessionIDColumn & ">" & m_Succession.SuccessionID.ToString()
		Dim successionNext As Succession = Nothing

		Try
			' When the result is empty, indexing it throws ArgumentOutOfRangeException, which is
			' caught without a message. successionNext stays Nothing and a blank Succession is
			' shown. Any other failure is reported, and the current record is kept.
			successionNext = sf.GetSuccessionListWhere(whereClause)(0)

		Catch e As ArgumentOutOfRangeException
		Catch e As Exception
			MessageBox.Show(e.Message, "Show Succession", MessageBoxButtons.OK, MessageBoxIcon.Error)
			Return
		End Try

		If successionNext Is Nothing Then
			successionNext = New Succession()
		End If

		ChangeSuccession(Nothing, New SuccessionEventArgs(successionNext))
	End Sub

	Public Overrides Sub MoveToPrevious()
		Dim sf As New Database.SuccessionFacade()

		' With current ID 12, the descending order puts the highest ID below 12 first, which is
		' the record just before the current one.
		Dim whereClause As String = Database.Columns.Succession.SuccessionIDColumn & "<" & m_Succession.SuccessionID.ToString() & " ORDER BY " & Database.Columns.Succession.SuccessionIDColumn & " DESC"
		Dim successionPrevious As Succession = Nothing

		Try
			' Any failure here, including an empty result, leaves successionPrevious as Nothing
			' and falls through to a blank Succession without a message.
			successionPrevious = sf.GetSuccessionListWhere(whereClause)(0)

		Catch e As Exception

		End Try

		If successionPrevious Is Nothing Then
			successionPrevious = New Succession()
		End If

		ChangeSuccession(Nothing, New SuccessionEventArgs(successionPrevious))
	End Sub

	Public Overrides Sub Save()
		Try
			' Validation failures and facade errors both end up in this message box instead of
			' reaching the caller.
			SaveSuccession()

		Catch ex As System.Exception
			MessageBox.Show(ex.Message, "Show Succession", MessageBoxButtons.OK, MessageBoxIcon.Error)
		End Try
	End Sub


	Private Sub SaveSuccession()
		If m_Succession Is Nothing Then
			Return
		End If

		ValidateSuccession()

		If Not m_IsValid Then
			Throw New Exception("An error occured while attempting to save information!" & Environment.NewLine & m_Errors)
		End If

		Dim sf As New Database.SuccessionFacade()

		' An ID above zero updates the existing row. Zero or less inserts and stores the returned
		' ID, so a second Save updates the same row.
		If m_Succession.SuccessionID > 0 Then
			sf.UpdateSuccession(m_Succession)

		Else
			m_Succession.SuccessionID = sf.InsertSuccession(m_Succession)
		End If
	End Sub

	Private Sub ValidateSuccession()
		' Cancel starts False, so with no handlers attached the succession counts as valid.
		Dim e As New System.ComponentModel.CancelEventArgs(False)
		RaiseEvent SuccessionValidating(Me, e)

		m_IsValid = False
		If e.Cancel Then
			Return
		End If

		m_IsValid = True
	End Sub


	Public Delegate Sub TaskDelegate()
End Class
