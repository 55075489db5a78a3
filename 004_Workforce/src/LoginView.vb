Imports Framework.Gui
Imports Framework.Gui.Editors
Imports Framework.Persistence
Imports Common
Imports Framework
Imports Framework.Reports
Imports System.ComponentModel

Partial Class LoginView : Inherits LoginBaseView


#Region " Public Constructors "

	Public Sub New()

		' This call is required by the Windows Form Designer.
		InitializeComponent()

	End Sub

#End Region

#Region " Private Events "

	''' <summary>
	''' Attaching the handlers at load rather than with Handles clauses means the LoginChanged,
	''' validation, navigation and resize logic only runs once the form has loaded.
	''' </summary>
	Private Sub LoginView_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

		AddEventHandlers()

	End Sub

	''' <summary>
	''' This runs through AddEventHandlers and keeps the panel manager 170 pixels narrower than the
	''' form, so a form 800 wide gives a panel manager 630 wide.
	''' </summary>
	Private Sub LoginView_Resize(ByVal sender As Object, ByVal e As System.EventArgs)

		PanelManager1.Width = Me.Width - 170

	End Sub

#End Region

#Region " Public Methods and Functions "

	''' <summary>
	''' This reruns the LoginChanged rebinding directly, passing Nothing for both arguments, because
	''' that handler reads Me.Login and ignores its parameters.
	''' </summary>
	Public Overrides Sub InitializeView()

		LoginView_LoginChanged(Nothing, Nothing)

	End Sub

	''' <summary>
	''' The report source is the Login's ToString() text, and any failure is shown in a message box
	''' instead of propagating.
	''' </summary>
	Public Overrides Sub Export()
		Try
			Dim report As New ReportDocument
			report.SetSource(Login.ToString())
			report.Normalize()
		Catch ex As Exception
			MessageBox.Show(ex.Message)

		End Try
	End Sub

	Public Overrides Sub Print()
		Try
			Dim report As New ReportDocument
			report.SetSource(Login.ToString())
			report.PrintReport()
		Catch ex As Exception
			MessageBox.Show(ex.Message)

		End Try
	End Sub

	Public Overrides Sub Refresh()
		' The change notification wraps the current Login so that listeners receive the object
		' being edited.
		NotifyChange(Me, New ChangeEventArgs(New LoginEventArgs(Login)))
	End Sub

	Public Overrides Sub Delete()
		Try
			MyBase.Delete()
		Catch ex As Exception
			MessageBox.Show(ex.Message)

		End Try
	End Sub

	''' <summary>
	''' The cast throws when the active control does not implement IEditControl, and the empty catch
	''' then makes the command do nothing; Copy and Paste work the same way.
	''' </summary>
	Public Overrides Sub Cut()
		Try
			CType(Me.ActiveControl, IEditControl).Cut()
		Catch ex As Exception

		End Try
	End Sub

	Public Overrides Sub Copy()
		Try
			CType(Me.ActiveControl, IEditControl).Copy()
		Catch ex As Exception

		End Try
	End Sub

	Public Overrides Sub Paste()
		Try
			CType(Me.ActiveControl, IEditControl).Paste()
		Catch ex As Exception

		End Try
	End Sub

#End Region

#Region " Protected Methods and Functions "

#End Region

#Region " Private Methods and Functions "

	Private Sub AddEventHandlers()

		AddHandler LoginChanged, AddressOf LoginView_LoginChanged
		AddHandler LoginValidating, AddressOf LoginView_Validating
		AddHandler navGeneral.Click, AddressOf navGeneral_Click
		AddHandler Resize, AddressOf LoginView_Resize

	End Sub

	''' <summary>
	''' Every control on every panel of PanelManager1 that implements IEditorControl is databound to
	''' Me.Login, and a failing editor shows its message while the loop moves on to the rest.
	''' </summary>
	Private Sub LoginView_LoginChanged(ByVal sender As Object, ByVal e As LoginEventArgs)

		If Me.DesignMode Then Exit Sub

		Dim mypanel As ManagedPanel
		Dim myeditor As Control

		' refresh all of the sub-tab panels
		For il As Integer = 0 To Me.PanelManager1.Panels.Count - 1

			' get the current panel
			mypanel = Me.PanelManager1.Panels(il)

			' now itterate through all of the controls within it
			For ig As Integer = 0 To mypanel.Controls.Count - 1
				' test it to see if it is a IEditorControl and if it is databind it
				myeditor = mypanel.Controls(ig)
				Try
					If TypeOf myeditor Is IEditorControl Then CType(myeditor, IEditorControl).Databind(Me.Login)
				Catch ex As Exception
					MessageBox.Show(ex.Message)

				End Try
			Next

		Next

		' After binding, the password editor text is replaced by ToggleHighBitCopy of itself,
		' while Validating stores ToggleHighBit of the editor text into Login.Password.
		LoginPasswordEditor1.Text = HighBitSwapper.ToggleHighBitCopy(LoginPasswordEditor1.Text)

	End Sub

	''' <summary>
	''' Editor values are copied into Login here, and any exception, including an empty password,
	''' shows "Invalid Entry" and sets e.Cancel to stop the validation.
	''' </summary>
	Private Sub LoginView_Validating(ByVal sender As Object, ByVal e As CancelEventArgs)

		Try
			If LoginPasswordEditor1.Text.Length <= 0 Then
                Throw New Exception("Must enter a password")
            End If

            Dim userID As Integer = LoginUserIDEditor1.SelectedValue

            ' A selected value of zero or less counts as no user chosen, so the first user from
            ' the facade is used instead.
            If userID <= 0 Then
                userID = GetDefaultUserID()
            End If

            Login.UserID = userID
            Login.Answer = LoginAnswerEditor1.Text
            ' DateStamp is only set when LoginID is zero or negative, so logins with a positive ID
            ' keep their existing stamp.
            If Login.LoginID <= 0 Then
                Login.DateStamp = Now
            End If
            Login.IsReset = LoginIsResetEditor1.Checked
            Login.Password = HighBitSwapper.ToggleHighBit(LoginPasswordEditor1.Text)
            Login.Question = LoginQuestionEditor1.Text

		Catch ex As Exception
            MessageBox.Show(ex.Message, "Invalid Entry", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
			e.Cancel = True
		End Try
	End Sub

    ''' <summary>
    ''' The result is the UserID of the first user from GetAllUsers, and if that call fails or the
    ''' list is empty the exception is ignored and 0 is returned.
    ''' </summary>
    Private Function GetDefaultUserID() As Integer
        Dim UserID As Integer
        Dim userFacade As New Database.UserFacade

        Try
            UserID = userFacade.GetAllUsers()(0).UserID
        Catch ex As Exception
            'ignore
        End Try

        Return UserID
    End Function

	''' <summary>
	''' The general navigation item is checked and the general panel is shown in the panel manager.
	''' </summary>
	Private Sub navGeneral_Click(ByVal sender As Object, ByVal e As EventArgs)
		' need to select the first menu as the chosen one
		navGeneral.Checked = True
		PanelManager1.SelectedPanel = pnlGeneral
	End Sub

	''' <summary>
	''' The user editor is rebound after the modal UserForm closes so that a newly added user can
	''' appear, and because the catch swallows errors the cursor is always reset.
	''' </summary>
	Private Sub LoginUserIDEditor1_AddNewItemClicked(ByVal sender As Object, ByVal e As EventArgs) Handles LoginUserIDEditor1.AddNewItemClicked
		Me.Cursor = Cursors.WaitCursor
		Try
			Dim frm As New UserForm
			frm.ShowDialog()
			frm.Dispose()
			LoginUserIDEditor1.DataBind(Me.Login)
		Catch ex As Exception

		End Try
		Me.Cursor = Cursors.Default
	End Sub


#End Region


End Class
