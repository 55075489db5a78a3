' A view that keeps one current Applicant record, and optionally an Application, in step with a
' list of editor controls and with the database. Change notices arrive through NotifyChange, which
' dispatches on the exact runtime type of the wrapped event args. A new applicant is pushed into
' every editor before ApplicantChanged is raised. Navigation and deletion query ApplicantFacade
' relative to the current ApplicantID and load the result through that same change path. Save
' raises the validating events, writes the applicant and then the application, and shows any
' failure in a message box.
#Region "ApplicantBaseView"

Imports System.ComponentModel
Imports Common.Business
Imports Database

Public Class ApplicantBaseView
    Inherits BaseView

#Region "Declarations"

    ''' <summary>
    ''' Editor controls that derived views register. ChangeApplicant binds each newly selected
    ''' applicant into every one of them, in list order.
    ''' </summary>
    Private m_Editors As List(Of IEditorControl)
    ''' <summary>
    ''' The record being shown. The constructor sets it to a new blank Applicant, so navigation can
    ''' read its ID before anything has been loaded.
    ''' </summary>
    Private m_Applicant As Common.Business.Applicant = Nothing
    ''' <summary>
    ''' Stays Nothing until a derived view sets Application. While it is Nothing, saving an
    ''' applicant skips the application step.
    ''' </summary>
    Private m_Application As Common.Business.Application = Nothing
    ''' <summary>
    ''' Holds the result of the latest validation. The applicant and application checks both write
    ''' it, so it reflects whichever ran last. It is False until a save is attempted.
    ''' </summary>
    Private m_IsValid As Boolean
    ''' <summary>
    ''' Nothing in this class writes it. It is only appended to the exception text when validation
    ''' fails, so a reason must be stored through Errors before that check for it to appear.
    ''' </summary>
    Private m_Errors As String
    Private m_Filter As String

#End Region

#Region "Properties"

    ''' <summary>
    ''' The list itself can't be replaced, but derived views add and remove editors through it.
    ''' </summary>
    <Browsable(False)> _
    Protected ReadOnly Property Editors() As List(Of IEditorControl)
        Get
            Return m_Editors
        End Get
    End Property

    <Browsable(False)> _
    Protected Property Applicant() As Common.Business.Applicant
        Get
            Return m_Applicant
        End Get
        Set(ByVal value As Common.Business.Applicant)
            m_Applicant = value
        End Set
    End Property

    <Browsable(False)> _
    Protected Property Application() As Common.Business.Application
        Get
            Return m_Application
        End Get
        Set(ByVal value As Common.Business.Application)
            m_Application = value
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

#Region "Events"

    ''' <summary>
    ''' Raised after every editor has been bound, with the sender that came with the change. That
    ''' sender is Nothing when navigation here started it.
    ''' </summary>
    Protected Event ApplicantChanged  As Common.ApplicantEventHandler
    Protected Event FilterChanged As EventHandler(Of FilterEventArgs)
    ''' <summary>
    ''' Raised during a save. A handler sets Cancel to True to stop the save. All handlers share one
    ''' args object, so the last one to write Cancel decides.
    ''' </summary>
    Protected Event ApplicantValidating As EventHandler(Of CancelEventArgs)
    Protected Event ApplicationValidating As EventHandler(Of CancelEventArgs)

#End Region

#Region "Construction"

    Public Sub New()
        m_Applicant = New Common.Business.Applicant()
        m_Editors = New List(Of IEditorControl)
        InitializeClass()
    End Sub

#End Region

#Region "ApplicantView methods"

    Public Overridable Sub InitializeView()

    End Sub

#Region "ChangeApplicant"

    Private Sub ChangeApplicant(ByVal sender As Object, ByVal e As Common.ApplicantEventArgs)
        m_Applicant = e.Applicant
        ' An editor that throws while binding is passed over, so the remaining editors still
        ' receive the record and the event is still raised.
        For Each editor As IEditorControl In m_Editors
            Try
                editor.Databind(m_Applicant)
            Catch ex As Exception

            End Try

        Next

        RaiseEvent ApplicantChanged(sender, e)
    End Sub

#End Region

#Region "ChangeApplication"

    Private Sub ChangeApplication(ByVal sender As Object, ByVal e As Common.ApplicationEventArgs)
        m_Application = e.Application
    End Sub

#End Region

#Region "ChangeFilter"

    Private Sub ChangeFilter(ByVal sender As Object, ByVal e As FilterEventArgs)
        m_Filter = e.Filter
        RaiseEvent FilterChanged(sender, e)
    End Sub

#End Region

#End Region

#Region "IView methods"

#Region "Notify"

    ''' <summary>
    ''' Dispatch compares exact runtime types. Args of a derived class, or of any other type, match
    ''' neither test and are ignored.
    ''' </summary>
    Public Overrides Sub NotifyChange(ByVal sender As Object, ByVal e As ChangeEventArgs)

        If e.ObjectEventArgs.GetType Is GetType(Common.ApplicantEventArgs) Then
            ChangeApplicant(sender, CType(e.ObjectEventArgs, Common.ApplicantEventArgs))
            Exit Sub
        End If

        If e.ObjectEventArgs.GetType Is GetType(FilterEventArgs) Then
            ChangeFilter(sender, CType(e.ObjectEventArgs, FilterEventArgs))
            Exit Sub
        End If

    End Sub

#End Region

    Public Overrides Sub Delete()

        If Applicant Is Nothing Then Exit Sub
        ' ConfirmDelete offers only Yes and No, and only Yes goes on to the delete.
        If ConfirmDelete() <> DialogResult.Yes Then Exit Sub

        Dim facade As New Database.ApplicantFacade()
        facade.DeleteApplicant(Applicant.ApplicantID)
        ' Applicant still holds the deleted ID here. This loads a row with a higher ID, or a blank
        ' applicant if there is none.
        MoveToNext()
    End Sub

    Private Function ConfirmDelete() As DialogResult
        Dim msg As String = "You are about to delete this applicant from the database.  " & _
                            System.Environment.NewLine & "Are you sure that you want " & _
                            "to do this?"

        Return MessageBox.Show(msg, "Delete", MessageBoxButtons.YesNo, _
                               MessageBoxIcon.Exclamation)
    End Function

    Public Overrides Sub MoveToNext()
        Dim facade As New Database.ApplicantFacade()
        ' For current ID 12 this yields the ID column name followed by ">12". The first returned
        ' row becomes the new record. Applicant must not be Nothing, because its ID is read before
        ' the Try.
        Dim where As String = Database.Columns.Applicant.ApplicantIDColumn & ">" & Applicant.ApplicantID.ToString
        Dim result As Common.Business.Applicant = Nothing
        Try
            ' An empty result makes the (0) index throw. That leaves result Nothing, which
            ' becomes a new blank Applicant below; any other failure is shown and the record kept.
            result = facade.GetApplicantListWhere(where)(0)
        Catch ex As ArgumentOutOfRangeException
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Show Applicant", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End Try

        If result Is Nothing Then result = New Common.Business.Applicant()
        Me.ChangeApplicant(Nothing, New Common.ApplicantEventArgs(result))
    End Sub

    Public Overrides Sub MoveToPrevious()
        Dim facade As New Database.ApplicantFacade()
        ' The descending order puts the highest ID below the current one first. From ID 12, with
        ' rows 5, 9 and 11, row 11 is picked.
        Dim where As String = Database.Columns.Applicant.ApplicantIDColumn & "<" & Applicant.ApplicantID.ToString & " ORDER BY " & Database.Columns.Applicant.ApplicantIDColumn & " DESC"
        Dim result As Common.Business.Applicant = Nothing
        Try
            ' Every exception here, an empty result included, leaves result Nothing and leads to a
            ' blank applicant being shown.
            result = facade.GetApplicantListWhere(where)(0)
        Catch ex As Exception

        End Try

        If result Is Nothing Then result = New Common.Business.Applicant()
        Me.ChangeApplicant(Nothing, New Common.ApplicantEventArgs(result))
    End Sub

    Public Overrides Sub Save()
        Try
            ' Validation and database errors from both save steps end up in this message box
            ' instead of reaching the caller.
            Me.SaveApplicant()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Show Applicant", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

#End Region

#Region "Protected methods"

#Region "SaveApplicant"

    Private Sub SaveApplicant()
        If m_Applicant Is Nothing Then Exit Sub

        ' Validation runs before any database call, so a cancelled check writes nothing.
        ValidateApplicant()
        If m_IsValid = False Then Throw New Exception( _
            "An error occured while attempting to save information!" & _
            System.Environment.NewLine & m_Errors)
        Dim facade As New Database.ApplicantFacade()

        ' An ID above 0 marks a stored row. A new record with ID 0 is inserted and takes the
        ' returned key, e.g. 57, so the next Save sees 57 and updates instead of inserting again.
        If m_Applicant.ApplicantID > 0 Then
            facade.UpdateApplicant(m_Applicant)
        Else
            m_Applicant.ApplicantID = facade.InsertApplicant(m_Applicant)
        End If

        ' This runs only after the applicant has been written, so a failing application check
        ' leaves that write in place.
        SaveApplication()
    End Sub

#End Region

#Region "SaveApplication"

    Private Sub SaveApplication()
        If m_Application Is Nothing Then Exit Sub

        ValidateApplication()
        If m_IsValid = False Then Throw New Exception( _
            "An error occured while attempting to save information!" & _
            System.Environment.NewLine & m_Errors)
        Dim facade As New Database.ApplicationFacade()

        If m_Application.ApplicationID > 0 Then
            facade.UpdateApplication(m_Application)
        Else
            m_Application.ApplicationID = facade.InsertApplication(m_Application)
        End If
    End Sub

#End Region

#Region "ValidateApplicant"

    Private Sub ValidateApplicant()
        Dim args As New CancelEventArgs(False)
        RaiseEvent ApplicantValidating(Me, args)
        ' Reset to False before Cancel is tested, so a cancelled check never leaves an earlier
        ' True behind. Handlers still see the previous value while the event runs.
        m_IsValid = False
        If args.Cancel = True Then Exit Sub
        m_IsValid = True
    End Sub

#End Region

#Region "ValidateApplication"

    Private Sub ValidateApplication()
        Dim args As New CancelEventArgs(False)
        RaiseEvent ApplicationValidating(Me, args)
        m_IsValid = False
        If args.Cancel = True Then Exit Sub
        m_IsValid = True
    End Sub

#End Region

#End Region

    Public Delegate Sub TaskDelegate()

End Class

#End Region
