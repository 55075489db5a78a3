' Base view for editing one Position record together with an optional Application, Employee and
' Succession. Change notifications arrive through NotifyChange, which sends position and filter
' changes to private handlers; these store the new value, rebind the registered editors for a
' position, and re-raise the matching event for subclasses. Navigation and deletion query
' PositionFacade by comparing IDs with the current PositionID, and load the found Position or a
' blank one. Saving validates through cancelable events, writes the position first and then each
' related object that is set, and stops at the first rejected validation.
Imports System.Windows.Forms
Imports Common
Imports Common.Business
Imports Database

Public Class PositionBaseView
	Inherits BaseView

#Region "Delegates"
	Public Delegate Sub TaskDelegate()
#End Region

#Region "Class level variables"

	''' <summary>
	''' Editors that ChangePosition rebinds to every new Position; nothing here adds to it, so it is
	''' filled through the Editors property.
	''' </summary>
	Private m_Editors As List(Of IEditorControl)
	''' <summary>
	''' Current record; the constructor replaces this Nothing default with a blank Position so
	''' navigation and saving have an object to read.
	''' </summary>
	Private m_Position As Position = Nothing
	Private m_Application As Business.Application = Nothing
	Private m_Employee As Employee = Nothing
	Private m_Succession As Succession = Nothing
	''' <summary>
	''' Holds the result of whichever Validate method ran last; each save step reads it straight
	''' after its own validation.
	''' </summary>
	Private m_IsValid As Boolean
	''' <summary>
	''' Appended to the save failure message; nothing in this class assigns it, so it is set through
	''' the Errors property.
	''' </summary>
	Private m_Errors As String
	Private m_Filter As String

#End Region

#Region "Business properties"

	<System.ComponentModel.Browsable(False)> _
	Protected ReadOnly Property Editors() As List(Of IEditorControl)
		Get
			Return m_Editors
		End Get
	End Property

	<System.ComponentModel.Browsable(False)> _
	Protected Property Position() As Position
		Get
			Return m_Position
		End Get
		Set(ByVal value As Position)
			m_Position = value
		End Set
	End Property

	<System.ComponentModel.Browsable(False)> _
	Protected Property Application() As Business.Application
		Get
			Return m_Application
		End Get
		Set(ByVal value As Business.Application)
			m_Application = value
		End Set
	End Property

	<System.ComponentModel.Browsable(False)> _
	Protected Property Employee() As Employee
		Get
			Return m_Employee
		End Get
		Set(ByVal value As Employee)
			m_Employee = value
		End Set
	End Property

	<System.ComponentModel.Browsable(False)> _
	Protected Property Succession() As Succession
		Get
			Return m_Succession
		End Get
		Set(ByVal value As Succession)
			m_Succession = value
		End Set
	End Property

	<System.ComponentModel.Browsable(False)> _
	Public Property IsValid() As Boolean
		Get
			Return m_IsValid
		End Get
		Set(ByVal value As Boolean)
			m_IsValid = value
		End Set
	End Property

	<System.ComponentModel.Browsable(False)> _
	Protected Property Filter() As String
		Get
			Return m_Filter
		End Get
		Set(ByVal value As String)
			m_Filter = value
		End Set
	End Property


	<System.ComponentModel.Browsable(False)> _
	Protected Property Errors() As String
		Get
			Return m_Errors
		End Get
		Set(ByVal value As String)
			m_Errors = value
		End Set
	End Property

#End Region

#Region "Event declaration"

	Protected Event PositionChanged As PositionEventHandler
	Protected Event FilterChanged As EventHandler(Of FilterEventArgs)
	Protected Event PositionValidating As EventHandler(Of System.ComponentModel.CancelEventArgs)
	Protected Event ApplicationValidating As EventHandler(Of System.ComponentModel.CancelEventArgs)
	Protected Event EmployeeValidating As EventHandler(Of System.ComponentModel.CancelEventArgs)
	Protected Event SuccessionValidating As EventHandler(Of System.ComponentModel.CancelEventArgs)

#End Region

#Region "Construction"
	Public Sub New()
		m_Position = New Position()
		m_Editors = New List(Of IEditorControl)()
		InitializeClass()
	End Sub

	Public Overridable Sub InitializeView()
	End Sub

#End Region

#Region "Data-related Methods"

	''' <summary>
	''' An exception from one editor is swallowed so the remaining editors still bind;
	''' PositionChanged is raised only after every editor has been updated, passing the caller's
	''' sender through unchanged.
	''' </summary>
	Private Sub ChangePosition( _
	  ByVal sender As Object, ByVal e As PositionEventArgs)
		m_Position = e.Position
		'Update all editor controls with new business object
		For Each editor As IEditorControl In m_Editors
			Try
				editor.Databind(m_Position)
			Catch ex As Exception
				'Error updating editor
			End Try
		Next
		RaiseEvent PositionChanged(sender, e)
	End Sub

	Private Sub ChangeApplication( _
	  ByVal sender As Object, ByVal e As ApplicationEventArgs)
		m_Application = e.Application
	End Sub

	Private Sub ChangeEmployee( _
	  ByVal sender As Object, ByVal e As EmployeeEventArgs)
		m_Employee = e.Employee
	End Sub

	Private Sub ChangeSuccession( _
	  ByVal sender As Object, ByVal e As SuccessionEventArgs)
		m_Succession = e.Succession
	End Sub

	''' <summary>
	''' CStr converts the filter value to text before it is stored, then subclasses are told through
	''' FilterChanged.
	''' </summary>
	Private Sub ChangeFilter( _
	  ByVal sender As Object, ByVal e As FilterEventArgs)
		m_Filter = CStr(e.Filter)
		RaiseEvent FilterChanged(sender, e)
	End Sub

	''' <summary>
	''' The checks compare exact runtime types, so a subclass of PositionEventArgs or
	''' FilterEventArgs, or any other args type, falls through and is ignored.
	''' </summary>
	Public Overrides Sub NotifyChange( _
	  ByVal sender As Object, ByVal e As ChangeEventArgs)
		If e.ObjectEventArgs.GetType Is GetType(PositionEventArgs) Then
			ChangePosition(sender, CType(e.ObjectEventArgs, PositionEventArgs))
		ElseIf e.ObjectEventArgs.GetType Is GetType(FilterEventArgs) Then
			ChangeFilter(sender, CType(e.ObjectEventArgs, FilterEventArgs))
		End If
	End Sub

	''' <summary>
	''' After a confirmed delete, MoveToNext searches for IDs above the deleted one, so the view
	''' shows the next record, or a blank Position if the deleted one was last.
	''' </summary>
	Public Overrides Sub Delete()
		If Position Is Nothing Then Exit Sub
		If ConfirmDelete() = DialogResult.Yes Then
			Dim facade As New PositionFacade()
			facade.DeletePosition(Position.PositionID)
			MoveToNext()
		End If
	End Sub

	Private Function ConfirmDelete() As DialogResult
		Dim msg As String
		msg = "You are about to delete this position from the database.  " & Environment.NewLine & _
		  "Are you sure that you want to do this?"
		Return MessageBox.Show(msg, "Delete", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation)
	End Function

	''' <summary>
	''' For current ID 7 the filter is the PositionID column followed by "&gt;7", and the first
	''' returned row is taken. An empty result throws ArgumentOutOfRangeException at index 0 and
	''' leads to a blank Position; any other error is shown and the current record stays loaded.
	''' </summary>
	Public Overrides Sub MoveToNext()
		Dim facade As New PositionFacade()
		Dim where As String = Columns.Position.PositionIDColumn & ">" & Position.PositionID.ToString
		Dim b As Position = Nothing
		Try
			b = facade.GetPositionListWhere(where)(0)
		Catch ex As ArgumentOutOfRangeException
			'No next object
		Catch ex As Exception
			MessageBox.Show(ex.Message, "Show Position", MessageBoxButtons.OK, MessageBoxIcon.Error)
			Return
		End Try
		If b Is Nothing Then b = New Position()
		ChangePosition(Nothing, New PositionEventArgs(b))
	End Sub

	Public Overrides Sub MoveToPrevious()
		Dim facade As New PositionFacade()
		' Sorting descending puts the nearest lower ID at index 0: from ID 7, rows 5, 3, 1 yield
		' 5. Every exception here, not only an empty result, falls back to a blank Position
		' without a message.
		Dim where As String = Columns.Position.PositionIDColumn & "<" & Position.PositionID.ToString & " ORDER BY " & Columns.Position.PositionIDColumn & " DESC"
		Dim b As Position = Nothing
		Try
			b = facade.GetPositionListWhere(where)(0)
		Catch ex As Exception
			'No previous object
		End Try
		If b Is Nothing Then b = New Position()
		ChangePosition(Nothing, New PositionEventArgs(b))
	End Sub

	''' <summary>
	''' Any exception from SavePosition, including a rejected validation, ends as a message box, so
	''' callers of Save never receive it.
	''' </summary>
	Public Overrides Sub Save()
		Try
			SavePosition()

		Catch ex As Exception
			'Show user Error 
			MessageBox.Show(ex.Message, "Show Position", MessageBoxButtons.OK, MessageBoxIcon.Error)
		End Try
	End Sub

	''' <summary>
	''' An ID above zero means the row exists and is updated; zero or below inserts and writes the
	''' new ID back, so a second save updates instead of inserting again.
	''' </summary>
	Private Sub SavePosition()
		If m_Position Is Nothing Then Exit Sub
		ValidatePosition()
		If Not m_IsValid Then
			'Validation error occured
			Throw New Exception("An error occured while attempting to save information!" & Environment.NewLine & m_Errors)
		End If
		Dim facade As New PositionFacade()
		'Update object in database
		If m_Position.PositionID > 0 Then
			facade.UpdatePosition(m_Position)
		Else
			m_Position.PositionID = facade.InsertPosition(m_Position)
		End If
		' Related objects are saved after the position and in this order; a rejection in one
		' throws and skips the later ones, while writes already made are not undone here.
		SaveApplication()
		SaveEmployee()
		SaveSuccession()

	End Sub
	''' <summary>
	''' Skipped when no application is set; otherwise follows the same validate, then
	''' update-or-insert rule as SavePosition, keyed on ApplicationID.
	''' </summary>
	Private Sub SaveApplication()
		If m_Application Is Nothing Then Exit Sub
		ValidateApplication()
		If Not m_IsValid Then
			'Validation error occured
			Throw New Exception("An error occured while attempting to save information!" & Environment.NewLine & m_Errors)
		End If
		Dim facade As New ApplicationFacade()
		'Update object in database
		If m_Application.ApplicationID > 0 Then
			facade.UpdateApplication(m_Application)
		Else
			m_Application.ApplicationID = facade.InsertApplication(m_Application)
		End If

	End Sub

	''' <summary>
	''' Same pattern as SaveApplication, keyed on EmployeeID.
	''' </summary>
	Private Sub SaveEmployee()
		If m_Employee Is Nothing Then Exit Sub
		ValidateEmployee()
		If Not m_IsValid Then
			'Validation error occured
			Throw New Exception("An error occured while attempting to save information!" & Environment.NewLine & m_Errors)
		End If
		Dim facade As New EmployeeFacade()
		'Update object in database
		If m_Employee.EmployeeID > 0 Then
			facade.UpdateEmployee(m_Employee)
		Else
			m_Employee.EmployeeID = facade.InsertEmployee(m_Employee)
		End If

	End Sub

	''' <summary>
	''' Same pattern as SaveApplication, keyed on SuccessionID; it runs last, so it is reached only
	''' if every earlier step passed.
	''' </summary>
	Private Sub SaveSuccession()
		If m_Succession Is Nothing Then Exit Sub
		ValidateSuccession()
		If Not m_IsValid Then
			'Validation error occured
			Throw New Exception("An error occured while attempting to save information!" & Environment.NewLine & m_Errors)
		End If
		Dim facade As New SuccessionFacade()
		'Update object in database
		If m_Succession.SuccessionID > 0 Then
			facade.UpdateSuccession(m_Succession)
		Else
			m_Succession.SuccessionID = facade.InsertSuccession(m_Succession)
		End If

	End Sub


	''' <summary>
	''' A handler rejects by setting Cancel to True; with no handler attached Cancel stays False and
	''' the position counts as valid. Resetting m_IsValid to False first keeps a True left by an
	''' earlier validation from carrying over.
	''' </summary>
	Private Sub ValidatePosition()
		Dim e As New System.ComponentModel.CancelEventArgs(False)
		RaiseEvent PositionValidating(Me, e)
		m_IsValid = False
		If e.Cancel Then Exit Sub
		m_IsValid = True
	End Sub

	''' <summary>
	''' Same pattern as ValidatePosition, driven by ApplicationValidating.
	''' </summary>
	Private Sub ValidateApplication()
		Dim e As New System.ComponentModel.CancelEventArgs(False)
		RaiseEvent ApplicationValidating(Me, e)
		m_IsValid = False
		If e.Cancel Then Exit Sub
		m_IsValid = True
	End Sub

	''' <summary>
	''' Same pattern as ValidatePosition, driven by EmployeeValidating.
	''' </summary>
	Private Sub ValidateEmployee()
		Dim e As New System.ComponentModel.CancelEventArgs(False)
		RaiseEvent EmployeeValidating(Me, e)
		m_IsValid = False
		If e.Cancel Then Exit Sub
		m_IsValid = True
	End Sub

	''' <summary>
	''' Same pattern as ValidatePosition, driven by SuccessionValidating.
	''' </summary>
	Private Sub ValidateSuccession()
		Dim e As New System.ComponentModel.CancelEventArgs(False)
		RaiseEvent SuccessionValidating(Me, e)
		m_IsValid = False
		If e.Cancel Then Exit Sub
		m_IsValid = True
	End Sub

#End Region

End Class 'End of the class
