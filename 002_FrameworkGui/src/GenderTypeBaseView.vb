' Base form view for editing one GenderType record at a time on top of BaseView, with an optional
' associated Applicant and Employee. NotifyChange routes GenderType and filter change arguments to
' private handlers. The GenderType handler makes the record current, binds it into every
' registered editor, then raises GenderTypeChanged. MoveToNext and MoveToPrevious query the
' GenderType facade for the neighbouring ID and feed the result back through that same handler,
' and a confirmed Delete ends by calling MoveToNext. Save validates and writes the gender type,
' then the applicant, then the employee, and all three share one validity flag and error text.
Imports Common.Business
Imports Common
Imports Framework.GuiInterface
Imports System.Windows.Forms
Imports System.ComponentModel

Public Class GenderTypeBaseView
    Inherits BaseView

    Public Delegate Sub TaskDelegate()

    ''' <summary>
    ''' Controls that receive the current gender type through Databind; this class only iterates the
    ''' list, which derived views fill.
    ''' </summary>
    Private m_Editors As List(Of IEditorControl)
    ''' <summary>
    ''' The constructor replaces this with a new blank GenderType, so navigation and saving have a
    ''' current record before any change notification arrives.
    ''' </summary>
    Private m_GenderType As GenderType = Nothing
    ''' <summary>
    ''' The applicant and employee stay Nothing until set through their properties or handlers;
    ''' while Nothing, SaveApplicant and SaveEmployee skip their step entirely.
    ''' </summary>
    Private m_Applicant As Applicant = Nothing
    Private m_Employee As Employee = Nothing
    ''' <summary>
    ''' Result of the most recent Validate call. Each of the three validations overwrites it, so it
    ''' only describes the last one run.
    ''' </summary>
    Private m_IsValid As Boolean
    ''' <summary>
    ''' Exposed through Errors and appended to the message thrown when a validation fails.
    ''' </summary>
    Private m_Errors As String
    Private m_Filter As String

    Sub New()
        MyBase.New()
        Me.m_GenderType = New GenderType
        Me.m_Editors = New List(Of IEditorControl)
        Me.InitializeClass()
    End Sub

#Region " Event(s) "

    ''' <summary>
    ''' Raised only after the editors have been rebound, so handlers see editors already showing the
    ''' new record.
    ''' </summary>
    Protected Event GenderTypeChanged As GenderTypeEventHandler
    Protected Event FilterChanged As EventHandler(Of FilterEventArgs)

    ''' <summary>
    ''' Handlers veto a save by setting Cancel on the CancelEventArgs; the matching Validate method
    ''' turns that into m_IsValid.
    ''' </summary>
    Protected Event GenderTypeValidating As EventHandler(Of CancelEventArgs)
    Protected Event ApplicantValidating As EventHandler(Of CancelEventArgs)
    Protected Event EmployeeValidating As EventHandler(Of CancelEventArgs)

#End Region

#Region " Public MemberVariables(s) "

    ''' <summary>
    ''' Browsable(False) keeps these properties out of the designer's property grid.
    ''' </summary>
    <Browsable(False)> _
    Protected ReadOnly Property Editors() As List(Of IEditorControl)
        Get
            Return Me.m_Editors
        End Get
    End Property

    <Browsable(False)> _
    Protected Property GenderType() As GenderType
        Get
            Return Me.m_GenderType
        End Get
        Set(ByVal value As GenderType)
            Me.m_GenderType = value
        End Set
    End Property

    <Browsable(False)> _
    Protected Property Applicant() As Applicant
        Get
            Return Me.m_Applicant
        End Get
        Set(ByVal value As Applicant)
            Me.m_Applicant = value
        End Set
    End Property

    <Browsable(False)> _
    Protected Property Employee() As Employee
        Get
            Return Me.m_Employee
        End Get
        Set(ByVal value As Employee)
            Me.m_Employee = value
        End Set
    End Property

    ''' <summary>
    ''' Public so callers can read the outcome of the last validation after Save; any value set here
    ''' is overwritten by the next validation.
    ''' </summary>
    <Browsable(False)> _
    Public Property IsValid() As Boolean
        Get
            Return Me.m_IsValid
        End Get
        Set(ByVal value As Boolean)
            Me.m_IsValid = value
        End Set
    End Property

    <Browsable(False)> _
    Protected Property Filter() As String
        Get
            Return Me.m_Filter
        End Get
        Set(ByVal value As String)
            Me.m_Filter = value
        End Set
    End Property

    <Browsable(False)> _
    Protected Property Errors() As String
        Get
            Return Me.m_Errors
        End Get
        Set(ByVal value As String)
            Me.m_Errors = value
        End Set
    End Property

#End Region

#Region " Public Method(s) "

    Public Overridable Sub InitializeView()

    End Sub

    Private Sub ChangeGenderType(ByVal sender As Object, ByVal e As GenderTypeEventArgs)
        Me.m_GenderType = e.GenderType
        ' Editors are bound one by one, and an exception from one editor is swallowed so the
        ' remaining editors still receive the record.
        For Each editor As IEditorControl In Me.m_Editors
            Try
                editor.Databind(Me.m_GenderType)
            Catch ex As Exception

            End Try
        Next

        ' The original sender is passed on; the navigation methods pass Nothing.
        RaiseEvent GenderTypeChanged(sender, e)
    End Sub

    Private Sub ChangeApplicant(ByVal sender As Object, ByVal e As ApplicantEventArgs)
        Me.m_Applicant = e.Applicant
    End Sub

    Private Sub ChangeEmployee(ByVal sender As Object, ByVal e As EmployeeEventArgs)
        Me.m_Employee = e.Employee
    End Sub

    Private Sub ChangeFilter(ByVal sender As Object, ByVal e As FilterEventArgs)
        Me.m_Filter = CStr(e.Filter)
        RaiseEvent FilterChanged(sender, e)
    End Sub

#End Region

#Region " Overrides Public Method(s) "

    ''' <summary>
    ''' Dispatch compares the exact runtime type of ObjectEventArgs, so subclasses of
    ''' GenderTypeEventArgs or FilterEventArgs match neither branch, and any other argument type is
    ''' ignored. ObjectEventArgs must not be Nothing, because GetType is called on it.
    ''' </summary>
    Public Overrides Sub NotifyChange(ByVal sender As Object, ByVal e As ChangeEventArgs)
        If e.ObjectEventArgs.GetType Is GetType(GenderTypeEventArgs) Then
            Me.ChangeGenderType(sender, CType(e.ObjectEventArgs, GenderTypeEventArgs))
        ElseIf e.ObjectEventArgs.GetType Is GetType(FilterEventArgs) Then
            Me.ChangeFilter(sender, CType(e.ObjectEventArgs, FilterEventArgs))
        End If
    End Sub

    Public Overrides Sub Delete()
        ' With no current record there is nothing to delete, and no confirmation is shown.
        If Me.GenderType Is Nothing Then Return

        If Me.ConfirmDelete = Windows.Forms.DialogResult.Yes Then
            Dim genderTypeFacade As New Database.GenderTypeFacade
            genderTypeFacade.DeleteGenderType(Me.GenderType.GenderTypeID)

            ' After the delete, the view shows the next higher ID, or a blank record if none
            ' exists, so the deleted row is no longer displayed.
            Me.MoveToNext()
        End If
    End Sub

    Private Function ConfirmDelete() As DialogResult
        Dim message As String

        message = "You are about to delete this gendertype from the database.  " & _
             Environment.NewLine & _
             "Are you sure that you want to do this?"

        Return MessageBox.Show(message, "Delete", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation)
    End Function

    ''' <summary>
    ''' Moves to the first record returned with a higher ID. If the query returns nothing, a
    ''' new blank gender type becomes current; if it fails, the error is shown.
    ''' </summary>
    Public Overrides Sub MoveToNext()
        Dim genderTypeFacade As Database.GenderTypeFacade
        Dim where As String
        Dim gendertype As GenderType

        genderTypeFacade = New Database.GenderTypeFacade
        ' Example: with current ID 5, the condition is the ID column name followed by >5.
        where = Database.Columns.GenderType.GenderTypeIDColumn & ">" & Me.GenderType.GenderTypeID.ToString
        gendertype = Nothing
        ' An empty result throws on index 0. That exception is swallowed here, and the
        ' fallback below handles it; a query error is shown and the record kept.
        Try
            gendertype = genderTypeFacade.GetGenderTypeListWhere(where)(0)
        Catch ex As ArgumentOutOfRangeException
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Show GenderType", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End Try

        If gendertype Is Nothing Then
            gendertype = New GenderType
        End If

        Me.ChangeGenderType(Nothing, New GenderTypeEventArgs(gendertype))
    End Sub

    Public Overrides Sub MoveToPrevious()
        Dim genderTypeFacade As Database.GenderTypeFacade
        Dim where As String
        Dim gendertype As GenderType

        genderTypeFacade = New Database.GenderTypeFacade
        ' DESC ordering makes the first row the nearest lower ID. For example, with IDs 2, 3 and 7
        ' and current ID 5, record 3 is chosen. Any exception, including an empty result, leaves
        ' gendertype Nothing, so a new blank record becomes current.
        where = Database.Columns.GenderType.GenderTypeIDColumn & "<" & Me.GenderType.GenderTypeID.ToString & " ORDER BY " & Database.Columns.GenderType.GenderTypeIDColumn & " DESC"
        gendertype = Nothing
        Try
            gendertype = genderTypeFacade.GetGenderTypeListWhere(where)(0)
        Catch ex As Exception

        End Try

        If gendertype Is Nothing Then
            gendertype = New GenderType
        End If

        Me.ChangeGenderType(Nothing, New GenderTypeEventArgs(gendertype))
    End Sub

    ''' <summary>
    ''' An exception raised while saving is shown in a message box instead of propagating.
    ''' </summary>
    Public Overrides Sub Save()
        Try
            Me.SaveGenderType()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Show GenderType", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

#End Region

#Region " Method(s) "

    ''' <summary>
    ''' A failed validation throws, and Save turns that into a message box. The gender type is
    ''' written before the applicant and employee are validated, so a rejected applicant or employee
    ''' leaves the gender type already stored.
    ''' </summary>
    Private Sub SaveGenderType()
        If Me.m_GenderType Is Nothing Then Return

        Me.ValidateGenderType()

        If Not m_IsValid Then
            Throw New Exception("An error occured while attempting to save information!" & Environment.NewLine & Me.m_Errors)
        End If

        Dim genderTypeFacade As New Database.GenderTypeFacade

        ' A positive ID means the row exists and is updated. Otherwise the row is inserted and the
        ' ID returned by the facade is stored, so a second Save updates it instead of inserting it
        ' again.
        If Me.m_GenderType.GenderTypeID > 0 Then
            genderTypeFacade.UpdateGenderType(Me.m_GenderType)
        Else
            Me.m_GenderType.GenderTypeID = genderTypeFacade.InsertGenderType(m_GenderType)
        End If

        Me.SaveApplicant()
        Me.SaveEmployee()
    End Sub

    Private Sub SaveApplicant()
        ' With no applicant attached, this step is skipped without validating.
        If Me.m_Applicant Is Nothing Then Return

        Me.ValidateApplicant()

        If Not m_IsValid Then
            Throw New Exception("An error occured while attempting to save information!" & Environment.NewLine & Me.m_Errors)
        End If

        Dim applicantFacade As New Database.ApplicantFacade

        ' Same insert-or-update rule as the gender type, keyed on ApplicantID.
        If Me.m_Applicant.ApplicantID > 0 Then
            applicantFacade.UpdateApplicant(Me.m_Applicant)
        Else
            Me.m_Applicant.ApplicantID = applicantFacade.InsertApplicant(m_Applicant)
        End If
    End Sub

    Private Sub SaveEmployee()
        If Me.m_Employee Is Nothing Then Return

        Me.ValidateEmployee()

        If Not m_IsValid Then
            Throw New Exception("An error occured while attempting to save information!" & Environment.NewLine & Me.m_Errors)
        End If

        Dim employeeFacade As New Database.EmployeeFacade

        ' Keyed on EmployeeID; after an insert, the returned ID is kept on the employee.
        If Me.m_Employee.EmployeeID > 0 Then
            employeeFacade.UpdateEmployee(Me.m_Employee)
        Else
            Me.m_Employee.EmployeeID = employeeFacade.InsertEmployee(m_Employee)
        End If
    End Sub

    ''' <summary>
    ''' Raises GenderTypeValidating with Cancel initially False. m_IsValid is cleared first and set
    ''' to True only if no handler cancelled, so with no handlers attached validation always passes.
    ''' </summary>
    Private Sub ValidateGenderType()
        Dim cancelArgs As New CancelEventArgs(False)
        RaiseEvent GenderTypeValidating(Me, cancelArgs)

        Me.m_IsValid = False
        If cancelArgs.Cancel Then
            Return
        End If

        Me.m_IsValid = True
    End Sub

    ''' <summary>
    ''' Same pattern as ValidateGenderType, driven by ApplicantValidating.
    ''' </summary>
    Private Sub ValidateApplicant()
        Dim cancelArgs As New CancelEventArgs(False)
        RaiseEvent ApplicantValidating(Me, cancelArgs)

        Me.m_IsValid = False
        If cancelArgs.Cancel Then
            Return
        End If

        Me.m_IsValid = True
    End Sub

    Private Sub ValidateEmployee()
        Dim cancelArgs As New CancelEventArgs(False)
        RaiseEvent EmployeeValidating(Me, cancelArgs)

        Me.m_IsValid = False
        If cancelArgs.Cancel Then
            Return
        End If

        Me.m_IsValid = True
    End Sub

#End Region

End Class
