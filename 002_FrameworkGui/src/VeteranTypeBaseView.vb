' Provides a base view for browsing, editing, saving and deleting VeteranType records, with
' optional Applicant and Employee records saved alongside. Change notifications arrive through
' NotifyChange, which sends VeteranTypeEventArgs to ChangeVeteranType and FilterEventArgs to
' ChangeFilter. ChangeVeteranType stores the record, rebinds every editor in Editors and raises
' VeteranTypeChanged. MoveToNext and MoveToPrevious query VeteranTypeFacade relative to the
' current record's ID and pass the result back through ChangeVeteranType. Save checks each record
' through a Validating event that subclasses answer by setting Cancel, then writes the VeteranType
' before the Applicant and Employee, all sharing the single m_IsValid flag.
Imports System.ComponentModel
Imports Database
Imports Common
Imports Common.Business

Public Class VeteranTypeBaseView
    Inherits BaseView

#Region "   Class Member Declarations   "

    ''' <summary>
    ''' Editors that ChangeVeteranType rebinds whenever the current VeteranType changes; subclasses
    ''' add to the list through the Editors property.
    ''' </summary>
    Private m_Editors As List(Of IEditorControl)
    Private m_VeteranType As VeteranType = Nothing
    ''' <summary>
    ''' Applicant and Employee start as Nothing, so SaveApplicant and SaveEmployee return at once
    ''' until a subclass assigns them.
    ''' </summary>
    Private m_Applicant As Applicant = Nothing
    Private m_Employee As Employee = Nothing

    ''' <summary>
    ''' Holds the result of the most recent Validate call; each save step overwrites it, so it
    ''' reflects only the last validation run.
    ''' </summary>
    Dim m_IsValid As Boolean
    Dim m_Errors As String
    Dim m_Filter As String

    Public Delegate Sub TaskDelegate()

#End Region

#Region "   Constructors   "

    Public Sub New()

        ' Starting with a blank VeteranType lets navigation and Save run before any record is
        ' loaded; its ID is not above zero, so Save would insert it as a new row.
        m_VeteranType = New VeteranType()

        m_Editors = New List(Of IEditorControl)

        Me.InitializeClass()

    End Sub

#End Region

#Region "   Events    "

    Protected Event VeteranTypeChanged As VeteranTypeEventHandler
    Protected Event FilterChanged As EventHandler(Of FilterEventArgs)

    Protected Event VeteranTypeValidating As EventHandler(Of System.ComponentModel.CancelEventArgs)
    Protected Event ApplicantValidating As EventHandler(Of System.ComponentModel.CancelEventArgs)
    Protected Event EmployeeValidating As EventHandler(Of System.ComponentModel.CancelEventArgs)

#End Region

#Region "   Public Properties   "

    <Browsable(False)> _
    Protected ReadOnly Property Editors() As List(Of IEditorControl)

        Get
            Return m_Editors
        End Get

    End Property

    <Browsable(False)> _
    Protected Property VeteranType() As VeteranType

        Get
            Return (m_VeteranType)
        End Get

        Set(ByVal Value As VeteranType)
            m_VeteranType = Value
        End Set

    End Property

    <Browsable(False)> _
    Protected Property Applicant() As Applicant

        Get
            Return m_Applicant
        End Get

        Set(ByVal Value As Applicant)
            m_Applicant = Value
        End Set

    End Property

    <Browsable(False)> _
    Protected Property Employee() As Employee

        Get
            Return (m_Employee)
        End Get

        Set(ByVal Value As Employee)
            m_Employee = Value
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

#Region "   Initialize and Databind Method(s)   "

    Public Overridable Sub InitializeView()

        '   PLACE CODE HERE FOR SUBCLASSES TO USE

    End Sub

    ''' <summary>
    ''' Makes the event's record current, pushes it to each editor, then raises VeteranTypeChanged
    ''' with the original sender, which is Nothing when called from MoveToNext or MoveToPrevious.
    ''' </summary>
    Private Sub ChangeVeteranType(ByVal sender As Object, ByVal e As VeteranTypeEventArgs)

        Me.VeteranType = e.VeteranType

        Dim editor As IEditorControl
        Dim ex As Exception

        For Each editor In Me.m_Editors

            ' A Databind failure in one editor is caught and ignored, so the remaining editors are
            ' still bound and the event is still raised.
            Try
                editor.Databind(Me.VeteranType)
            Catch ex
            End Try

        Next

        RaiseEvent VeteranTypeChanged(sender, e)

    End Sub

    Private Sub ChangeApplicant(ByVal sender As Object, ByVal e As ApplicantEventArgs)

        Me.Applicant = e.Applicant

    End Sub

    Private Sub ChangeEmployee(ByVal sender As Object, ByVal e As EmployeeEventArgs)

        Me.Employee = e.Employee

    End Sub

    Private Sub ChangeFilter(ByVal sender As Object, ByVal e As FilterEventArgs)

        ' The filter is stored before FilterChanged is raised, so handlers that read Filter see
        ' the new value.
        m_Filter = e.Filter()
        RaiseEvent FilterChanged(sender, e)

    End Sub

#End Region

#Region "   NotifyChange Method   "

    Public Overrides Sub NotifyChange(ByVal sender As Object, ByVal e As ChangeEventArgs)

        ' Compares the exact runtime type, so derived event-args types and every other
        ' notification are ignored; a Nothing ObjectEventArgs would throw on GetType.
        If e.ObjectEventArgs.GetType() Is GetType(VeteranTypeEventArgs) Then
            ChangeVeteranType(sender, CType(e.ObjectEventArgs, VeteranTypeEventArgs))
        ElseIf e.ObjectEventArgs.GetType() Is GetType(FilterEventArgs) Then
            ChangeFilter(sender, CType(e.ObjectEventArgs, FilterEventArgs))
        End If

    End Sub

#End Region

#Region "   Menu Item Click Methods   "

    ''' <summary>
    ''' After the user confirms, deletes by the current ID; MoveToNext still uses that deleted ID as
    ''' its bound, so the view lands on a higher ID or on a blank record.
    ''' </summary>
    Public Overrides Sub Delete()

        If VeteranType Is Nothing Then Exit Sub

        If Me.ConfirmDelete() = DialogResult.Yes Then

            Dim facade As VeteranTypeFacade = New VeteranTypeFacade()

            facade.DeleteVeteranType(VeteranType.VeteranTypeID)
            Me.MoveToNext()
        End If

    End Sub

    Private Function ConfirmDelete() As System.Windows.Forms.DialogResult

        Dim message As String

        message = "You are about to delete this veterantype from the database.  " _
                  & Environment.NewLine & "Are you sure that you want to do this?"

        Return MessageBox.Show(message, "Delete", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation)

    End Function

    Public Overrides Sub MoveToNext()

        Dim facade As VeteranTypeFacade = New VeteranTypeFacade()
        Dim type As VeteranType
        Dim criteria As String

        ' Builds a condition for IDs above the current one, e.g. current ID 5 gives column>5, and
        ' the first row returned is shown.
        criteria = Database.Columns.VeteranType.VeteranTypeIDColumn _
                              & ">" & VeteranType.VeteranTypeID.ToString()

        type = Nothing

        Try
            ' An empty list makes the (0) index throw ArgumentOutOfRangeException, which counts as
            ' no next record; any other error is shown and leaves the current record unchanged.
            type = facade.GetVeteranTypeListWhere(criteria)(0)
        Catch ex As ArgumentOutOfRangeException
            '   No matching records found
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Show VeteranType", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End Try

        ' With no next record, a blank VeteranType is shown, which Save would insert as new.
        If type Is Nothing Then type = New VeteranType()

        ChangeVeteranType(Nothing, New VeteranTypeEventArgs(type))

    End Sub

    Public Overrides Sub MoveToPrevious()

        Dim facade As VeteranTypeFacade = New VeteranTypeFacade()
        Dim type As VeteranType
        Dim criteria As String

        ' Descending order on the ID column puts the nearest lower ID first, e.g. from ID 5 with
        ' IDs 2 and 4 below it, 4 is shown.
        criteria = Database.Columns.VeteranType.VeteranTypeIDColumn _
                    & "<" & VeteranType.VeteranTypeID.ToString() & " ORDER BY " & Database.Columns.VeteranType.VeteranTypeIDColumn & " DESC"

        type = Nothing

        Try
            ' Here every exception, not only an empty result, falls through to showing a blank
            ' VeteranType.
            type = facade.GetVeteranTypeListWhere(criteria)(0)
        Catch ex As Exception
            '   No matching records found
        End Try

        If type Is Nothing Then type = New VeteranType()
        ChangeVeteranType(Nothing, New VeteranTypeEventArgs(type))

    End Sub

    Public Overrides Sub Save()

        ' Any exception from the save chain, including a failed validation, is shown in a message
        ' box instead of being passed on.
        Try
            SaveVeteranType()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Show VeteranType", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    Private Sub SaveVeteranType()

        If m_VeteranType Is Nothing Then Exit Sub

        ValidateVeteranType()
        ' The message carries whatever a subclass stored through the Errors property.
        If m_IsValid = False Then
            Throw New Exception("An error occured while attempting to save information!" _
                            & Environment.NewLine & m_Errors)
        End If

        Dim facade As VeteranTypeFacade = New VeteranTypeFacade()

        ' An ID above zero means an existing row to update; otherwise it is an insert, and the
        ' returned ID is kept so that a second Save updates instead of inserting again.
        If m_VeteranType.VeteranTypeID > 0 Then
            '    EXISTING RECORD!
            facade.UpdateVeteranType(m_VeteranType)
        Else
            '   NEW RECORD!
            m_VeteranType.VeteranTypeID = facade.InsertVeteranType(m_VeteranType)
        End If

        ' Children are saved only after the VeteranType row is written, so a failed Applicant or
        ' Employee validation throws with the VeteranType already saved.
        SaveApplicant()
        SaveEmployee()

    End Sub

    Private Sub SaveApplicant()

        If m_Applicant Is Nothing Then Exit Sub

        ValidateApplicant()
        If m_IsValid = False Then
            Throw New Exception("An error occured while attempting to save information!" _
                            & Environment.NewLine & m_Errors)
        End If

        Dim facade As ApplicantFacade = New ApplicantFacade()

        If m_Applicant.ApplicantID > 0 Then
            '    EXISTING RECORD!
            facade.UpdateApplicant(m_Applicant)
        Else
            '   NEW RECORD!
            m_Applicant.ApplicantID = facade.InsertApplicant(m_Applicant)
        End If

    End Sub

    Private Sub SaveEmployee()

        ' Runs last, so a validation failure here leaves both the VeteranType and the Applicant
        ' already written.
        If m_Employee Is Nothing Then Exit Sub

        ValidateEmployee()
        If m_IsValid = False Then
            Throw New Exception("An error occured while attempting to save information!" _
                            & Environment.NewLine & m_Errors)
        End If

        Dim facade As EmployeeFacade = New EmployeeFacade()

        If m_Employee.EmployeeID > 0 Then
            '    EXISTING RECORD!
            facade.UpdateEmployee(m_Employee)
        Else
            '   NEW RECORD!
            m_Employee.EmployeeID = facade.InsertEmployee(m_Employee)
        End If

    End Sub

    Private Sub ValidateVeteranType()

        ' Cancel starts False, so with no handler attached the record counts as valid; any handler
        ' that sets Cancel to True marks it invalid.
        Dim e As CancelEventArgs = New CancelEventArgs(False)
        RaiseEvent VeteranTypeValidating(Me, e)

        ' Resetting to False before the check keeps a cancelled validation from leaving an earlier
        ' True in place.
        m_IsValid = False
        If e.Cancel = True Then Exit Sub
        m_IsValid = True

    End Sub

    Private Sub ValidateApplicant()

        Dim e As CancelEventArgs = New CancelEventArgs(False)
        RaiseEvent ApplicantValidating(Me, e)

        m_IsValid = False
        If e.Cancel = True Then Exit Sub
        m_IsValid = True

    End Sub

    Private Sub ValidateEmployee()

        Dim e As CancelEventArgs = New CancelEventArgs(False)
        RaiseEvent EmployeeValidating(Me, e)

        m_IsValid = False
        If e.Cancel = True Then Exit Sub
        m_IsValid = True

    End Sub
#End Region

End Class
