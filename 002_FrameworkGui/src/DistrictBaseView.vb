' Holds one district record at a time as a base form view, along with optional company, applicant
' and employee objects that are kept beside it. NotifyChange is the entry point for new data: a
' district rebinds every editor control and raises DistrictChanged, while a filter is stored and
' re-raised. Delete and the Move methods look up districts by ID through the district facade and
' feed the result back through ChangeDistrict. Save writes the district first and then each
' related object that is present. Each write is gated by a cancellable Validating event whose
' outcome lands in the shared m_IsValid flag.
Imports Common
Imports Common.Business

Public Class DistrictBaseView
    Inherits BaseView

    ''' <summary>
    ''' Derived views register their editors here through the Editors property; each one is rebound
    ''' whenever the current district changes.
    ''' </summary>
    Private m_Editors As List(Of IEditorControl)
    Private m_District As District = Nothing
    Private m_Company As Company = Nothing
    Private m_Applicant As Applicant = Nothing
    Private m_Employee As Employee = Nothing
    ''' <summary>
    ''' Only reflects the last Validate call; every save step resets it before reading it.
    ''' </summary>
    Private m_IsValid As Boolean
    ''' <summary>
    ''' Included in the save failure message. It is only ever set from outside this class, through
    ''' the Errors property.
    ''' </summary>
    Private m_Errors As String
    Private m_Filter As String

    Sub New()
        ' Starting with a blank district gives Delete and navigation a current record before any
        ' data arrives.
        m_District = New District
        m_Editors = New List(Of IEditorControl)
        ' Called only after the fields above are initialized.
        InitializeClass()
    End Sub


    <System.ComponentModel.Browsable(False)> _
    Protected ReadOnly Property Editors() As List(Of IEditorControl)
        Get
            Return m_Editors
        End Get
    End Property

    <System.ComponentModel.Browsable(False)> _
    Protected Property District() As District
        Get
            Return m_District
        End Get
        Set(ByVal Value As District)
            m_District = Value
        End Set
    End Property

    <System.ComponentModel.Browsable(False)> _
    Protected Property Company() As Company
        Get
            Return m_Company
        End Get
        Set(ByVal Value As Company)
            m_Company = Value
        End Set
    End Property

    <System.ComponentModel.Browsable(False)> _
    Protected Property Applicant() As Applicant
        Get
            Return m_Applicant
        End Get
        Set(ByVal Value As Applicant)
            m_Applicant = Value
        End Set
    End Property

    <System.ComponentModel.Browsable(False)> _
    Protected Property Employee() As Employee
        Get
            Return m_Employee
        End Get
        Set(ByVal Value As Employee)
            m_Employee = Value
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

    ''' <summary>
    ''' Derived views subscribe to these; setting Cancel in a Validating handler aborts the whole
    ''' save at that step.
    ''' </summary>
    Protected Event DistrictChanged As DistrictEventHandler
    Protected Event FilterChanged As EventHandler(Of FilterEventArgs)
    Protected Event DistrictValidating As EventHandler(Of System.ComponentModel.CancelEventArgs)
    Protected Event CompanyValidating As EventHandler(Of System.ComponentModel.CancelEventArgs)
    Protected Event ApplicantValidating As EventHandler(Of System.ComponentModel.CancelEventArgs)
    Protected Event EmployeeValidating As EventHandler(Of System.ComponentModel.CancelEventArgs)

    ''' <summary>
    ''' An empty hook that derived views can override.
    ''' </summary>
    Public Overridable Sub InitializeView()

    End Sub

    Public Delegate Sub TaskDelegate()

#Region "Enable Data Binding To Object"
    ''' <summary>
    ''' Sets the current district and binds it into each editor, then raises DistrictChanged. A
    ''' binding exception from one editor is swallowed so the loop reaches every other editor.
    ''' Navigation calls this with a sender of Nothing.
    ''' </summary>
    Private Sub ChangeDistrict(ByVal sender As Object, ByVal e As DistrictEventArgs)
        m_District = e.District

        Dim ctrl As IEditorControl
        For Each ctrl In m_Editors
            Try
                ctrl.Databind(m_District)
            Catch ex As Exception
            End Try
        Next

        RaiseEvent DistrictChanged(sender, e)
    End Sub

    Private Sub ChangeCompany(ByVal sender As Object, ByVal e As CompanyEventArgs)
        m_Company = e.Company
    End Sub

    Private Sub ChangeApplicant(ByVal sender As Object, ByVal e As ApplicantEventArgs)
        m_Applicant = e.Applicant
    End Sub

    Private Sub ChangeEmployee(ByVal sender As Object, ByVal e As EmployeeEventArgs)
        m_Employee = e.Employee
    End Sub

    ''' <summary>
    ''' Keeps the new filter and forwards the original args to FilterChanged.
    ''' </summary>
    Private Sub ChangeFilter(ByVal sender As Object, ByVal e As FilterEventArgs)
        m_Filter = e.Filter
        RaiseEvent FilterChanged(sender, e)
    End Sub
#End Region

#Region "Enable Data Binding Of Object"
    'Change the data to the specified district class
    Public Overrides Sub NotifyChange(ByVal sender As Object, ByVal e As ChangeEventArgs)
        ' Only the exact types DistrictEventArgs and FilterEventArgs are handled; subclasses and
        ' other args fall through with no effect.
        If e.ObjectEventArgs.GetType() Is GetType(DistrictEventArgs) Then
            ChangeDistrict(sender, CType(e.ObjectEventArgs, DistrictEventArgs))
        ElseIf e.ObjectEventArgs.GetType() Is GetType(FilterEventArgs) Then
            ChangeFilter(sender, CType(e.ObjectEventArgs, FilterEventArgs))
        End If
    End Sub
#End Region

#Region "Handle Deleting From The Database"
    Public Overrides Sub Delete()
        ' Returns without prompting when no district is current.
        If Me.District Is Nothing Then Return
        If ConfirmDelete() = DialogResult.Yes Then
            Dim dept As New Database.DistrictFacade
            dept.DeleteDistrict(Me.District.DistrictID)
            ' After deletion, the lookup still starts from the removed district's ID. It therefore
            ' shows the next higher district, or a blank one when none is found.
            MoveToNext()
        End If
    End Sub
#End Region

#Region "Handle Confirming Deletion Of Item in Database"
    ''' <summary>
    ''' Only a Yes answer lets Delete remove the row.
    ''' </summary>
    Private Function ConfirmDelete() As DialogResult
        Dim msg As String = "You are about to delete this district from the database.  " & Environment.NewLine & "Are you sure that you want to do this?"
        Return MessageBox.Show(msg, "Delete", MessageBoxButtons.YesNo, MessageBoxIcon.Warning)
    End Function
#End Region

#Region "Move To Next Item In List"
    Public Overrides Sub MoveToNext()
        Dim f As New Database.DistrictFacade
        ' With current ID 12 the condition is the ID column followed by >12. Element 0 of the
        ' result is taken, with the row order left to the facade.
        Dim condition As String = Database.Columns.District.DistrictIDColumn & ">" & Me.District.DistrictID.ToString
        Dim dept As District = Nothing

        ' An empty result leaves dept as Nothing; a query failure is shown and the record kept.
        Try
            dept = f.GetDistrictListWhere(condition)(0)
        Catch ex As ArgumentOutOfRangeException
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Show District", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End Try

        If dept Is Nothing Then dept = New District

        ChangeDistrict(Nothing, New DistrictEventArgs(dept))
    End Sub
#End Region

#Region "Move To Previous Item In List"
    Public Overrides Sub MoveToPrevious()
        Dim f As New Database.DistrictFacade
        ' The descending sort puts the closest lower ID first. For example, from 12 with IDs 4 and
        ' 9 present, 9 becomes current.
        Dim condition As String = Database.Columns.District.DistrictIDColumn & "<" & Me.District.DistrictID.ToString & " ORDER BY " & Database.Columns.District.DistrictIDColumn & " DESC"
        Dim dept As District = Nothing

        ' Every exception is dropped here, whether from an empty list or from the query itself.
        ' Either way dept stays Nothing and a blank district appears.
        Try
            dept = f.GetDistrictListWhere(condition)(0)
        Catch ex As Exception
        End Try

        If dept Is Nothing Then dept = New District

        ChangeDistrict(Nothing, New DistrictEventArgs(dept))
    End Sub
#End Region

#Region "Handle Saving To Database"
    ''' <summary>
    ''' Cancelled validations and database errors from every save step surface here as one message
    ''' box. Steps that completed earlier are not undone.
    ''' </summary>
    Public Overrides Sub Save()
        Try
            SaveDistrict()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Show District", MessageBoxButtons.OK, MessageBoxIcon.Stop)
        End Try
    End Sub

    ''' <summary>
    ''' The district is saved before company, applicant and employee, so a failure in one of those
    ''' still leaves the district stored.
    ''' </summary>
    Private Sub SaveDistrict()
        If m_District Is Nothing Then Return

        ValidateDistrict()

        If m_IsValid = False Then
            Throw New Exception("An error occured while attempting to save information!" & Environment.NewLine & m_Errors)
        End If

        Dim f As New Database.DistrictFacade
        ' A positive ID means the row already exists and is updated. Otherwise the insert returns
        ' a new key, which is written back so the next Save updates that row.
        If m_District.DistrictID > 0 Then
            f.UpdateDistrict(m_District)
        Else
            m_District.DistrictID = f.InsertDistrict(m_District)
        End If

        SaveCompany()
        SaveApplicant()
        SaveEmployee()
    End Sub

    ''' <summary>
    ''' Does nothing without a company; otherwise it validates, then updates or inserts just as
    ''' SaveDistrict does.
    ''' </summary>
    Private Sub SaveCompany()
        If m_Company Is Nothing Then Return

        ValidateCompany()

        If m_IsValid = False Then
            Throw New Exception("An error occured while attempting to save information!" & Environment.NewLine & m_Errors)
        End If

        Dim f As New Database.CompanyFacade
        If m_Company.CompanyID > 0 Then
            f.UpdateCompany(m_Company)
        Else
            m_Company.CompanyID = f.InsertCompany(m_Company)
        End If
    End Sub

    Private Sub SaveApplicant()
        If m_Applicant Is Nothing Then Return

        ValidateApplicant()

        If m_IsValid = False Then
            Throw New Exception("An error occured while attempting to save information!" & Environment.NewLine & m_Errors)
        End If

        Dim f As New Database.ApplicantFacade
        If m_Applicant.ApplicantID > 0 Then
            f.UpdateApplicant(m_Applicant)
        Else
            m_Applicant.ApplicantID = f.InsertApplicant(m_Applicant)
        End If
    End Sub

    Private Sub SaveEmployee()
        If m_Employee Is Nothing Then Return

        ValidateEmployee()

        If m_IsValid = False Then
            Throw New Exception("An error occured while attempting to save information!" & Environment.NewLine & m_Errors)
        End If

        Dim f As New Database.EmployeeFacade
        If m_Employee.EmployeeID > 0 Then
            f.UpdateEmployee(m_Employee)
        Else
            m_Employee.EmployeeID = f.InsertEmployee(m_Employee)
        End If
    End Sub
#End Region

#Region "Handle Validation Of Items Before Saving"
    ''' <summary>
    ''' Raising the event first lets handlers veto by setting Cancel, because the flag is cleared
    ''' afterwards and set True only if nobody cancelled. Without handlers every district passes
    ''' validation.
    ''' </summary>
    Private Sub ValidateDistrict()
        Dim args As New System.ComponentModel.CancelEventArgs(False)
        RaiseEvent DistrictValidating(Me, args)
        m_IsValid = False
        If args.Cancel Then Return

        m_IsValid = True
    End Sub

    Private Sub ValidateCompany()
        Dim args As New System.ComponentModel.CancelEventArgs(False)
        RaiseEvent CompanyValidating(Me, args)
        m_IsValid = False
        If args.Cancel Then Return

        m_IsValid = True
    End Sub

    Private Sub ValidateApplicant()
        Dim args As New System.ComponentModel.CancelEventArgs(False)
        RaiseEvent ApplicantValidating(Me, args)
        m_IsValid = False
        If args.Cancel Then Return

        m_IsValid = True
    End Sub

    Private Sub ValidateEmployee()
        Dim args As New System.ComponentModel.CancelEventArgs(False)
        RaiseEvent EmployeeValidating(Me, args)
        m_IsValid = False
        If args.Cancel Then Return

        m_IsValid = True
    End Sub
#End Region

End Class
