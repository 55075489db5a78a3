' Base view for editing one Reference record along with an optional Applicant and Employee.
' NotifyChange is the entry point for outside changes: reference changes replace the current
' record, rebind the registered editors and raise ReferenceChanged, while filter changes update
' the stored filter and raise FilterChanged. Moving and deleting ask ReferenceFacade for rows
' whose ReferenceID lies above or below the current one, and load the found Reference or a blank
' one. Saving raises a cancelable validating event per object, writes the reference first, then
' the applicant and employee when set, and stops at the first rejection.
Imports System.Windows.Forms
Imports Common
Imports Common.Business
Imports Database

Public Class ReferenceBaseView
    Inherits BaseView

#Region "Delegates"
    Public Delegate Sub TaskDelegate()
#End Region

#Region "Class level variables"

    ''' <summary>
    ''' Editors rebound by ChangeReference; nothing in this class fills the list, so entries are
    ''' added through the Editors property.
    ''' </summary>
    Private m_Editors As List(Of IEditorControl)
    ''' <summary>
    ''' Current record; the constructor swaps this Nothing default for a blank Reference so
    ''' navigation has an ID to compare against.
    ''' </summary>
    Private m_Reference As Reference = Nothing
    Private m_Applicant As Applicant = Nothing
    Private m_Employee As Employee = Nothing
    ''' <summary>
    ''' Result of the most recent Validate call, shared by all three save steps and read right after
    ''' each validation.
    ''' </summary>
    Private m_IsValid As Boolean
    ''' <summary>
    ''' Used only as the detail line of the save failure message; it is set from outside through the
    ''' Errors property.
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
    Protected Property Reference() As Reference
        Get
            Return m_Reference
        End Get
        Set(ByVal value As Reference)
            m_Reference = value
        End Set
    End Property

    <System.ComponentModel.Browsable(False)> _
    Protected Property Applicant() As Applicant
        Get
            Return m_Applicant
        End Get
        Set(ByVal value As Applicant)
            m_Applicant = value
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

    Protected Event ReferenceChanged As ReferenceEventHandler
    Protected Event FilterChanged As EventHandler(Of FilterEventArgs)
    Protected Event ReferenceValidating As EventHandler(Of System.ComponentModel.CancelEventArgs)
    Protected Event ApplicantValidating As EventHandler(Of System.ComponentModel.CancelEventArgs)
    Protected Event EmployeeValidating As EventHandler(Of System.ComponentModel.CancelEventArgs)

#End Region

#Region "Construction"
    Public Sub New()
        m_Reference = New Reference()
        m_Editors = New List(Of IEditorControl)()
        InitializeClass()
    End Sub

    Public Overridable Sub InitializeView()
    End Sub

#End Region

#Region "Data-related Methods"

    ''' <summary>
    ''' Each editor's binding error is caught separately so one failing editor does not stop the
    ''' rest; ReferenceChanged fires after the loop with the original sender.
    ''' </summary>
    Private Sub ChangeReference( _
      ByVal sender As Object, ByVal e As ReferenceEventArgs)
        m_Reference = e.Reference
        'Update all editor controls with new business object
        For Each editor As IEditorControl In m_Editors
            Try
                editor.Databind(m_Reference)
            Catch ex As Exception
                'Error updating editor
            End Try
        Next
        RaiseEvent ReferenceChanged(sender, e)
    End Sub

    Private Sub ChangeApplicant( _
      ByVal sender As Object, ByVal e As ApplicantEventArgs)
        m_Applicant = e.Applicant
    End Sub

    Private Sub ChangeEmployee( _
      ByVal sender As Object, ByVal e As EmployeeEventArgs)
        m_Employee = e.Employee
    End Sub

    ''' <summary>
    ''' The filter is stored as text through CStr before FilterChanged is raised with the same
    ''' arguments.
    ''' </summary>
    Private Sub ChangeFilter( _
      ByVal sender As Object, ByVal e As FilterEventArgs)
        m_Filter = CStr(e.Filter)
        RaiseEvent FilterChanged(sender, e)
    End Sub

    ''' <summary>
    ''' Matching uses exact runtime types, so a derived args class or any other args type is
    ''' silently ignored.
    ''' </summary>
    Public Overrides Sub NotifyChange( _
    ByVal sender As Object, ByVal e As ChangeEventArgs)
        If e.ObjectEventArgs.GetType Is GetType(ReferenceEventArgs) Then
            ChangeReference(sender, CType(e.ObjectEventArgs, ReferenceEventArgs))
        ElseIf e.ObjectEventArgs.GetType Is GetType(FilterEventArgs) Then
            ChangeFilter(sender, CType(e.ObjectEventArgs, FilterEventArgs))
        End If
    End Sub

    ''' <summary>
    ''' Delete is followed by MoveToNext, which looks for an ID greater than the deleted one and
    ''' shows that record, or a blank Reference when none follows.
    ''' </summary>
    Public Overrides Sub Delete()
        If Reference Is Nothing Then Exit Sub
        If ConfirmDelete() = DialogResult.Yes Then
            Dim facade As New ReferenceFacade()
            facade.DeleteReference(Reference.ReferenceID)
            MoveToNext()
        End If
    End Sub

    Private Function ConfirmDelete() As DialogResult
        Dim msg As String
        msg = "You are about to delete this reference from the database.  " & Environment.NewLine & _
          "Are you sure that you want to do this?"
        Return MessageBox.Show(msg, "Delete", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation)
    End Function

    ''' <summary>
    ''' From ID 12 the filter becomes the ReferenceID column followed by "&gt;12", and row 0 is
    ''' taken. No rows raises ArgumentOutOfRangeException and yields a blank Reference; other
    ''' failures show a message and leave the current record loaded.
    ''' </summary>
    Public Overrides Sub MoveToNext()
        Dim facade As New ReferenceFacade()
        Dim where As String = Columns.Reference.ReferenceIDColumn & ">" & Reference.ReferenceID.ToString
        Dim b As Reference = Nothing
        Try
            b = facade.GetReferenceListWhere(where)(0)
        Catch ex As ArgumentOutOfRangeException
            'No next object
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Show Reference", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End Try
        If b Is Nothing Then b = New Reference()
        ChangeReference(Nothing, New ReferenceEventArgs(b))
    End Sub

    Public Overrides Sub MoveToPrevious()
        Dim facade As New ReferenceFacade()
        ' The descending sort makes row 0 the closest lower ID, e.g. from 12 with rows 9 and 4 it
        ' picks 9. All exceptions are swallowed here and give a blank Reference.
        Dim where As String = Columns.Reference.ReferenceIDColumn & "<" & Reference.ReferenceID.ToString & " ORDER BY " & Columns.Reference.ReferenceIDColumn & " DESC"
        Dim b As Reference = Nothing
        Try
            b = facade.GetReferenceListWhere(where)(0)
        Catch ex As Exception
            'No previous object
        End Try
        If b Is Nothing Then b = New Reference()
        ChangeReference(Nothing, New ReferenceEventArgs(b))
    End Sub

    ''' <summary>
    ''' Errors from SaveReference, including failed validation, are shown to the user and not passed
    ''' on to the caller.
    ''' </summary>
    Public Overrides Sub Save()
        Try
            SaveReference()

        Catch ex As Exception
            'Show user Error 
            MessageBox.Show(ex.Message, "Show Reference", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' A positive ReferenceID updates the existing row; otherwise the record is inserted and
    ''' receives the ID returned, so later saves take the update path.
    ''' </summary>
    Private Sub SaveReference()
        If m_Reference Is Nothing Then Exit Sub
        ValidateReference()
        If Not m_IsValid Then
            'Validation error occured
            Throw New Exception("An error occured while attempting to save information!" & Environment.NewLine & m_Errors)
        End If
        Dim facade As New ReferenceFacade()
        'Update object in database
        If m_Reference.ReferenceID > 0 Then
            facade.UpdateReference(m_Reference)
        Else
            m_Reference.ReferenceID = facade.InsertReference(m_Reference)
        End If
        ' Applicant is saved before employee; if a validation in either throws, the following step
        ' is skipped and earlier writes are not reversed here.
        SaveApplicant()
        SaveEmployee()

    End Sub
    ''' <summary>
    ''' Does nothing when no applicant is set; otherwise validates and then updates or inserts by
    ''' ApplicantID, storing a newly assigned ID.
    ''' </summary>
    Private Sub SaveApplicant()
        If m_Applicant Is Nothing Then Exit Sub
        ValidateApplicant()
        If Not m_IsValid Then
            'Validation error occured
            Throw New Exception("An error occured while attempting to save information!" & Environment.NewLine & m_Errors)
        End If
        Dim facade As New ApplicantFacade()
        'Update object in database
        If m_Applicant.ApplicantID > 0 Then
            facade.UpdateApplicant(m_Applicant)
        Else
            m_Applicant.ApplicantID = facade.InsertApplicant(m_Applicant)
        End If

    End Sub

    ''' <summary>
    ''' Same flow as SaveApplicant, keyed on EmployeeID; reached only if the reference and applicant
    ''' steps did not throw.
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
    ''' Validity is the opposite of Cancel after all handlers ran; with no handlers it stays valid.
    ''' m_IsValid is cleared first so a result from an earlier check cannot survive a rejection.
    ''' </summary>
    Private Sub ValidateReference()
        Dim e As New System.ComponentModel.CancelEventArgs(False)
        RaiseEvent ReferenceValidating(Me, e)
        m_IsValid = False
        If e.Cancel Then Exit Sub
        m_IsValid = True
    End Sub

    ''' <summary>
    ''' Same pattern as ValidateReference, using ApplicantValidating.
    ''' </summary>
    Private Sub ValidateApplicant()
        Dim e As New System.ComponentModel.CancelEventArgs(False)
        RaiseEvent ApplicantValidating(Me, e)
        m_IsValid = False
        If e.Cancel Then Exit Sub
        m_IsValid = True
    End Sub

    ''' <summary>
    ''' Same pattern as ValidateReference, using EmployeeValidating.
    ''' </summary>
    Private Sub ValidateEmployee()
        Dim e As New System.ComponentModel.CancelEventArgs(False)
        RaiseEvent EmployeeValidating(Me, e)
        m_IsValid = False
        If e.Cancel Then Exit Sub
        m_IsValid = True
    End Sub

#End Region

End Class 'End of the class
