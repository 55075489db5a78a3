' Edits User records through UserFacade and can also save an attached Login and Log record in the
' same Save. The current User arrives through NotifyChange, Delete or navigation and passes
' through ChangeUser, which binds it to every editor in Editors and raises UserChanged. Login and
' Log start as Nothing and are set only through their properties, because NotifyChange routes only
' UserEventArgs and FilterEventArgs. Save writes the User first, then the Login, then the Log.
' Each write is preceded by its own validating event, and all three share the single IsValid flag.
Imports System.Windows.Forms

Imports Framework
Imports Common
Imports Framework.Context
Imports Database
Imports Common.Business

Public Class UserBaseView
	Inherits BaseView


	''' <summary>
	''' Derived views register editors here; only the User is bound to them.
	''' </summary>
	Private m_Editors As List(Of IEditorControl)
	Private m_User As User = Nothing
	''' <summary>
	''' Nothing until assigned through the Login property, in which case SaveLogin skips it.
	''' </summary>
	Private m_Login As Login = Nothing
	''' <summary>
	''' Nothing until assigned through the Log property, in which case SaveLog skips it.
	''' </summary>
	Private m_Log As Log = Nothing
	''' <summary>
	''' Shared by ValidateUser, ValidateLogin and ValidateLog, so after a save it holds the result
	''' of whichever validation ran last.
	''' </summary>
	Private m_IsValid As Boolean
	Private m_Errors As String
	Private m_Filter As String


	Public Sub New()
		MyBase.New()

		m_User = New User()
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
	Protected Property User() As User
		Get
			Return m_User
		End Get
		Set(ByVal Value As User)
			m_User = Value
		End Set
	End Property

	<System.ComponentModel.Browsable(False)> _
	Protected Property Login() As Login
		Get
			Return m_Login
		End Get
		Set(ByVal Value As Login)
			m_Login = Value
		End Set
	End Property

	<System.ComponentModel.Browsable(False)> _
	Protected Property Log() As Log
		Get
			Return m_Log
		End Get
		Set(ByVal Value As Log)
			m_Log = Value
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


	Protected Event UserChanged As UserEventHandler
	Protected Event FilterChanged As EventHandler(Of FilterEventArgs)
	Protected Event UserValidating As EventHandler(Of System.ComponentModel.CancelEventArgs)
	Protected Event LoginValidating As EventHandler(Of System.ComponentModel.CancelEventArgs)
	''' <summary>
	''' Each of the three validating events guards one record; setting Cancel stops that record's
	''' write and the writes that follow it.
	''' </summary>
	Protected Event LogValidating As EventHandler(Of System.ComponentModel.CancelEventArgs)

	''' <summary>
	''' Overridable hook with an empty default.
	''' </summary>
	Public Overridable Sub InitializeView()
	End Sub

	''' <summary>
	''' Each editor's binding failure is swallowed separately, so the rest still receive the new
	''' User and UserChanged still fires.
	''' </summary>
	Private Sub ChangeUser(ByVal sender As Object, ByVal e As UserEventArgs)
		m_User = e.User

		For Each editor As IEditorControl In m_Editors
			Try
				editor.Databind(m_User)

			Catch ex As Exception


			End Try
		Next

		RaiseEvent UserChanged(sender, e)
	End Sub

	''' <summary>
	''' Only stores the Login; no editor is rebound and no event is raised.
	''' </summary>
	Private Sub ChangeLogin(ByVal sender As Object, ByVal e As LoginEventArgs)
		m_Login = e.Login
	End Sub

	Private Sub ChangeLog(ByVal sender As Object, ByVal e As LogEventArgs)
		m_Log = e.Log
	End Sub

	Private Sub ChangeFilter(ByVal sender As Object, ByVal e As FilterEventArgs)

		m_Filter = e.Filter

		RaiseEvent FilterChanged(sender, e)
	End Sub

	Public Overrides Sub NotifyChange(ByVal sender As Object, ByVal e As ChangeEventArgs)
		' Exact type match; derived args types and LoginEventArgs or LogEventArgs are not
		' dispatched here.
		If (e.ObjectEventArgs.GetType() Is GetType(UserEventArgs)) Then
			ChangeUser(sender, CType(e.ObjectEventArgs, UserEventArgs))

		ElseIf (e.ObjectEventArgs.GetType() Is GetType(FilterEventArgs)) Then
			ChangeFilter(sender, CType(e.ObjectEventArgs, FilterEventArgs))
		End If
	End Sub

	Public Overrides Sub Delete()
		If m_User Is Nothing Then
			Return
		End If

		Dim result As DialogResult = ConfirmDelete()

		If (result = DialogResult.Yes) Then

			Dim uf As New Database.UserFacade()
			uf.DeleteUser(m_User.UserID)

			' The deleted User still holds its ID, so this moves to a higher UserID or to a blank
			' User.
			MoveToNext()
		End If
	End Sub

	Private Function ConfirmDelete() As DialogResult
		Dim message As String = "You are about to delete this user from the database.  " & _
								Environment.NewLine & "Are you sure that you want to do this?"
		Return MessageBox.Show(message, "Delete", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation)
	End Function

	Public Overrides Sub MoveToNext()
		Dim uf As New Database.UserFacade()

		' For UserID 8 this selects rows with IDs above 8, in whatever order the facade returns
		' them.
		Dim whereClause As String = Database.Columns.User.UserIDColumn & ">" & m_User.UserID.ToString()
		Dim userNext As User = Nothing

		Try
			' An empty result raises ArgumentOutOfRangeException at index 0. That is treated as
			' reaching the end and leads to a blank User, while any other error shows a message
			' and keeps the current User.
			userNext = uf.GetUserListWhere(whereClause)(0)

		Catch e As ArgumentOutOfRangeException
		Catch e As Exception
			MessageBox.Show(e.Message, "Show User", MessageBoxButtons.OK, MessageBoxIcon.Error)
			Return
		End Try

		If userNext Is Nothing Then
			userNext = New User()
		End If

		ChangeUser(Nothing, New UserEventArgs(userNext))
	End Sub

	Public Overrides Sub MoveToPrevious()
		Dim uf As New Database.UserFacade()

		' The descending order makes index 0 the highest UserID below the current one.
		Dim whereClause As String = Database.Columns.User.UserIDColumn & "<" & m_User.UserID.ToString() & " ORDER BY " & Database.Columns.User.UserIDColumn & " DESC"
		Dim userPrevious As User = Nothing

		Try
			' Every exception is swallowed, so a query error and an empty result both show a blank
			' User.
			userPrevious = uf.GetUserListWhere(whereClause)(0)

		Catch e As Exception

		End Try

		If userPrevious Is Nothing Then
			userPrevious = New User()
		End If

		ChangeUser(Nothing, New UserEventArgs(userPrevious))
	End Sub

	Public Overrides Sub Save()
		Try
			' Validation failures from any of the three records, and facade errors, are all shown
			' in one message box.
			SaveUser()

		Catch ex As System.Exception
			MessageBox.Show(ex.Message, "Show User", MessageBoxButtons.OK, MessageBoxIcon.Error)
		End Try
	End Sub


	Private Sub SaveUser()
		If m_User Is Nothing Then
			Return
		End If

		ValidateUser()

		If Not m_IsValid Then
			Throw New Exception("An error occured while attempting to save information!" & Environment.NewLine & m_Errors)
		End If

		Dim uf As New Database.UserFacade()

		' A positive UserID updates; otherwise the new ID from the insert is stored so that the
		' next Save updates instead.
		If m_User.UserID > 0 Then
			uf.UpdateUser(m_User)

		Else
			m_User.UserID = uf.InsertUser(m_User)
		End If

		' This runs only after the User write has succeeded. If the Login or Log check fails, the
		' User is already saved, and because the exception propagates the Log is not saved after a
		' Login failure.
		SaveLogin()
		SaveLog()
	End Sub

	Private Sub SaveLogin()
		If m_Login Is Nothing Then
			Return
		End If

		ValidateLogin()

		' The flag was just set by ValidateLogin, so a passed user validation does not carry over
		' here.
		If Not m_IsValid Then
			Throw New Exception("An error occured while attempting to save information!" & Environment.NewLine & m_Errors)
		End If

		Dim lf As New Database.LoginFacade()

		' Uses the same rule as the User: a positive LoginID updates, and otherwise the returned
		' ID is stored.
		If m_Login.LoginID > 0 Then
			lf.UpdateLogin(m_Login)

		Else
			m_Login.LoginID = lf.InsertLogin(m_Login)
		End If
	End Sub

	Private Sub SaveLog()
		If m_Log Is Nothing Then
			Return
		End If

		ValidateLog()

		If Not m_IsValid Then
			Throw New Exception("An error occured while attempting to save information!" & Environment.NewLine & m_Errors)
		End If

		Dim lf As New Database.LogFacade()

		' A positive LogID updates; otherwise the insert's returned ID is stored on the Log.
		If m_Log.LogID > 0 Then
			lf.UpdateLog(m_Log)

		Else
			m_Log.LogID = lf.InsertLog(m_Log)
		End If
	End Sub


	Private Sub ValidateUser()
		' Cancel starts False, so with no UserValidating handlers the User passes.
		Dim e As New System.ComponentModel.CancelEventArgs(False)
		RaiseEvent UserValidating(Me, e)

		m_IsValid = False
		If e.Cancel Then
			Return
		End If

		m_IsValid = True
	End Sub

	Private Sub ValidateLogin()
		' Uses the same pattern for the Login: a handler that sets Cancel makes SaveLogin throw.
		Dim e As New System.ComponentModel.CancelEventArgs(False)
		RaiseEvent LoginValidating(Me, e)

		m_IsValid = False
		If e.Cancel Then
			Return
		End If

		m_IsValid = True
	End Sub

	Private Sub ValidateLog()
		' Gives the same treatment to the Log record, through LogValidating.
		Dim e As New System.ComponentModel.CancelEventArgs(False)
		RaiseEvent LogValidating(Me, e)

		m_IsValid = False
		If e.Cancel Then
			Return
		End If

		m_IsValid = True
	End Sub


	Public Delegate Sub TaskDelegate()
End Class
