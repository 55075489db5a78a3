' Holds one department record at a time as a base form view, along with optional application,
' employee and succession objects that are kept beside it. Records arrive through NotifyChange,
' which rebinds every registered editor control and raises DepartmentChanged. Navigation and
' Delete query the department facade by ID and send the result back through that same path. Save
' writes the department first and then each related object that is not Nothing. Each write is
' guarded by a Validating event whose handler can cancel it; the shared m_IsValid flag carries
' each outcome, and m_Errors supplies the failure text.
Imports Common
Imports Common.Business

Public Class DepartmentBaseView
    Inherits BaseView

    ''' <summary>
    ''' Editor controls that are rebound to each department shown. Nothing in this class adds to the
    ''' list, so derived views fill it through the Editors property.
    ''' </summary>
    Private m_Editors As List(Of IEditorControl)
    Private m_Department As Department = Nothing
    Private m_Application As Business.Application = Nothing
    Private m_Employee As Employee = Nothing
    Private m_Succession As Succession = Nothing
    ''' <summary>
    ''' Holds the result of the most recent Validate call only; each save step overwrites it before
    ''' checking it.
    ''' </summary>
    Private m_IsValid As Boolean
    ''' <summary>
    ''' Appended to the save failure message. This class never assigns it, so the message carries
    ''' whatever derived code set through Errors.
    ''' </summary>
    Private m_Errors As String
    Private m_Filter As String

    Sub New()
        ' A blank department is created up front so navigation and Delete have a current record
        ' before anything is loaded.
        m_Department = New Department
        m_Editors = New List(Of IEditorControl)
        ' InitializeClass comes from BaseView and runs only after the editor list and department
        ' exist.
        InitializeClass()
    End Sub


    <System.ComponentModel.Browsable(False)> _
    Protected ReadOnly Property Editors() As List(Of IEditorControl)
        Get
            Return m_Editors
        End Get
    End Property

    <System.ComponentModel.Browsable(False)> _
    Protected Property Department() As Department
        Get
            Return m_Department
        End Get
        Set(ByVal Value As Department)
            m_Department = Value
        End Set
    End Property

    <System.ComponentModel.Browsable(False)> _
    Protected Property Application() As Business.Application
        Get
            Return m_Application
        End Get
        Set(ByVal Value As Business.Application)
            m_Application = Value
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

    ''' <summary>
    ''' These events are protected, so only derived views handle them. Each Validating event lets a
    ''' handler set Cancel to block the matching save step.
    ''' </summary>
    Protected Event DepartmentChanged As DepartmentEventHandler
    Protected Event FilterChanged As EventHandler(Of FilterEventArgs)
    Protected Event DepartmentValidating As EventHandler(Of System.ComponentModel.CancelEventArgs)
    Protected Event ApplicationValidating As EventHandler(Of System.ComponentModel.CancelEventArgs)
    Protected Event EmployeeValidating As EventHandler(Of System.ComponentModel.CancelEventArgs)
    Protected Event SuccessionValidating As EventHandler(Of System.ComponentModel.CancelEventArgs)

    ''' <summary>
    ''' Does nothing here; derived views override it as a setup hook.
    ''' </summary>
    Public Overridable Sub InitializeView()

    End Sub

    Public Delegate Sub TaskDelegate()

#Region "Enable Data Binding To Object"
    ''' <summary>
    ''' Makes the given department current, pushes it into every editor control, and then notifies
    ''' derived views. An editor that throws while binding is skipped so the remaining editors still
    ''' receive the record. The sender is Nothing when the change comes from navigation inside this
    ''' class.
    ''' </summary>
    Private Sub ChangeDepartment(ByVal sender As Object, ByVal e As DepartmentEventArgs)
        m_Department = e.Department

        Dim ctrl As IEditorControl
        For Each ctrl In m_Editors
            Try
                ctrl.Databind(m_Department)
            Catch ex As Exception
            End Try
        Next

        RaiseEvent DepartmentChanged(sender, e)
    End Sub

    Private Sub ChangeApplication(ByVal sender As Object, ByVal e As ApplicationEventArgs)
        m_Application = e.Application
    End Sub

    Private Sub ChangeEmployee(ByVal sender As Object, ByVal e As EmployeeEventArgs)
        m_Employee = e.Employee
    End Sub

    Private Sub ChangeSuccession(ByVal sender As Object, ByVal e As SuccessionEventArgs)
        m_Succession = e.Succession
    End Sub

    ''' <summary>
    ''' Stores the filter text and passes the same event args on to FilterChanged handlers
    ''' unchanged.
    ''' </summary>
    Private Sub ChangeFilter(ByVal sender As Object, ByVal e As FilterEventArgs)
        m_Filter = e.Filter
        RaiseEvent FilterChanged(sender, e)
    End Sub
#End Region

#Region "Enable Data Binding Of Object"
    'Change the data to the specified department class
    Public Overrides Sub NotifyChange(ByVal sender As Object, ByVal e As ChangeEventArgs)
        ' This is an exact type match: a class derived from DepartmentEventArgs does not match,
        ' and any other args type is ignored.
        If e.ObjectEventArgs.GetType() Is GetType(DepartmentEventArgs) Then
            ChangeDepartment(sender, CType(e.ObjectEventArgs, DepartmentEventArgs))
        ElseIf e.ObjectEventArgs.GetType() Is GetType(FilterEventArgs) Then
            ChangeFilter(sender, CType(e.ObjectEventArgs, FilterEventArgs))
        End If
    End Sub
#End Region

#Region "Handle Deleting From The Database"
    Public Overrides Sub Delete()
        ' With no current department there is nothing to delete, and no prompt is shown.
        If Me.Department Is Nothing Then Return
        If ConfirmDelete() = DialogResult.Yes Then
            Dim dept As New Database.DepartmentFacade
            dept.DeleteDepartment(Me.Department.DepartmentID)
            ' MoveToNext still reads the deleted record's ID, so it lands on the next higher ID,
            ' or on a blank department when none is left.
            MoveToNext()
        End If
    End Sub
#End Region

#Region "Handle Confirming Deletion Of Item in Database"
    ''' <summary>
    ''' Delete proceeds only on Yes; No closes the prompt and leaves the record untouched.
    ''' </summary>
    Private Function ConfirmDelete() As DialogResult
        Dim msg As String = "You are about to delete this department from the database.  " & Environment.NewLine & "Are you sure that you want to do this?"
        Return MessageBox.Show(msg, "Delete", MessageBoxButtons.YesNo, MessageBoxIcon.Warning)
    End Function
#End Region

#Region "Move To Next Item In List"
    Public Overrides Sub MoveToNext()
        Dim f As New Database.DepartmentFacade
        ' For a current ID of 7 the condition is the ID column followed by >7, and the first row
        ' returned becomes current. No ORDER BY is added, so which higher ID comes first depends
        ' on the facade's query.
        Dim condition As String = Database.Columns.Department.DepartmentIDColumn & ">" & Me.Department.DepartmentID.ToString
        Dim dept As Department = Nothing

        ' An empty list leaves dept as Nothing and falls through to the blank record below. A
        ' failed query is shown and the current record kept.
        Try
            dept = f.GetDepartmentListWhere(condition)(0)
        Catch ex As ArgumentOutOfRangeException
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Show Department", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End Try

        If dept Is Nothing Then dept = New Department

        ChangeDepartment(Nothing, New DepartmentEventArgs(dept))
    End Sub
#End Region

#Region "Move To Previous Item In List"
    Public Overrides Sub MoveToPrevious()
        Dim f As New Database.DepartmentFacade
        ' Sorting descending makes the first row the nearest lower ID. For example, starting from
        ' ID 7 with IDs 3 and 5 stored, 5 is chosen.
        Dim condition As String = Database.Columns.Department.DepartmentIDColumn & "<" & Me.Department.DepartmentID.ToString & " ORDER BY " & Database.Columns.Department.DepartmentIDColumn & " DESC"
        Dim dept As Department = Nothing

        ' Any exception, from an empty list or a failed query alike, leaves dept as Nothing, so a
        ' blank department is shown instead of an error.
        Try
            dept = f.GetDepartmentListWhere(condition)(0)
        Catch ex As Exception
        End Try

        If dept Is Nothing Then dept = New Department

        ChangeDepartment(Nothing, New DepartmentEventArgs(dept))
    End Sub
#End Region

#Region "Handle Saving To Database"
    ''' <summary>
    ''' Every failure in the save chain ends here as a message box, including a cancelled
    ''' validation. Records written before the failure stay written.
    ''' </summary>
    Public Overrides Sub Save()
        Try
            SaveDepartment()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Show Department", MessageBoxButtons.OK, MessageBoxIcon.Stop)
        End Try
    End Sub

    ''' <summary>
    ''' The department is validated and written before the related objects. A later cancelled
    ''' validation or insert error therefore leaves the department already saved.
    ''' </summary>
    Private Sub SaveDepartment()
        If m_Department Is Nothing Then Return

        ValidateDepartment()

        If m_IsValid = False Then
            Throw New Exception("An error occured while attempting to save information!" & Environment.NewLine & m_Errors)
        End If

        Dim f As New Database.DepartmentFacade
        ' An ID above zero marks an existing row to update. Otherwise the row is inserted and the
        ' returned key is stored, so a second Save updates the row instead of inserting it again.
        If m_Department.DepartmentID > 0 Then
            f.UpdateDepartment(m_Department)
        Else
            m_Department.DepartmentID = f.InsertDepartment(m_Department)
        End If

        SaveApplication()
        SaveEmployee()
        SaveSuccession()
    End Sub

    ''' <summary>
    ''' Skipped when no application is held; otherwise it follows the same
    ''' validate-then-update-or-insert steps as the department.
    ''' </summary>
    Private Sub SaveApplication()
        If m_Application Is Nothing Then Return

        ValidateApplication()

        If m_IsValid = False Then
            Throw New Exception("An error occured while attempting to save information!" & Environment.NewLine & m_Errors)
        End If

        Dim f As New Database.ApplicationFacade
        If m_Application.ApplicationID > 0 Then
            f.UpdateApplication(m_Application)
        Else
            m_Application.ApplicationID = f.InsertApplication(m_Application)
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

    Private Sub SaveSuccession()
        If m_Succession Is Nothing Then Return

        ValidateSuccession()

        If m_IsValid = False Then
            Throw New Exception("An error occured while attempting to save information!" & Environment.NewLine & m_Errors)
        End If

        Dim f As New Database.SuccessionFacade
        If m_Succession.SuccessionID > 0 Then
            f.UpdateSuccession(m_Succession)
        Else
            m_Succession.SuccessionID = f.InsertSuccession(m_Succession)
        End If
    End Sub
#End Region

#Region "Handle Validation Of Items Before Saving"
    ''' <summary>
    ''' Cancel starts as False, and any handler may set it. m_IsValid is cleared after the event is
    ''' raised, so a handler that assigned IsValid is overridden. It is set True only when no
    ''' handler cancelled, which means that with no handler attached the result is always valid.
    ''' </summary>
    Private Sub ValidateDepartment()
        Dim args As New System.ComponentModel.CancelEventArgs(False)
        RaiseEvent DepartmentValidating(Me, args)
        m_IsValid = False
        If args.Cancel Then Return

        m_IsValid = True
    End Sub

    Private Sub ValidateApplication()
        Dim args As New System.ComponentModel.CancelEventArgs(False)
        RaiseEvent ApplicationValidating(Me, args)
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

    Private Sub ValidateSuccession()
        Dim args As New System.ComponentModel.CancelEventArgs(False)
        RaiseEvent SuccessionValidating(Me, args)
        m_IsValid = False
        If args.Cancel Then Return

        m_IsValid = True
    End Sub
#End Region

End Class
