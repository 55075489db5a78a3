' Holds the current Location, plus optional Department, Employee and Succession records, for a
' form, and keeps its editor controls in step with them. NotifyChange handles incoming changes: a
' new Location is stored, every registered editor is rebound and LocationChanged is raised, while
' a new filter is stored and FilterChanged is raised. Navigation fetches the neighbouring
' LocationID through LocationFacade and sends the result back through the same change path, and
' Delete calls MoveToNext after removing the row. Save validates and writes the location first,
' then the department, employee and succession in that order, each gated by its own Validating
' event.
Imports System.ComponentModel
Imports Framework
Imports Database
Imports Common
Imports Common.Business

Public Class LocationBaseView
    Inherits BaseView
 
    Sub New()
        MyBase.New()
        ' A blank Location is in place before InitializeClass runs, so the navigation methods,
        ' which read Location.LocationID, have a record from the start; the field initializer to
        ' Nothing runs earlier and is overwritten here.
        m_Location = New Location
        m_Editors = New List(Of IEditorControl)
        Call InitializeClass()
    End Sub

    Public Delegate Sub TaskDelegate()

    <Browsable(False)> Protected ReadOnly Property Editors() As List(Of IEditorControl)
        Get
            Return m_Editors
        End Get
    End Property

    <Browsable(False)> Protected Property Location() As Location
        Get
            Return m_Location
        End Get
        Set(ByVal Value As Location)
            m_Location = Value
        End Set
    End Property

    <Browsable(False)> Protected Property Department() As Department
        Get
            Return m_Department
        End Get
        Set(ByVal Value As Department)
            m_Department = Value
        End Set
    End Property

    <Browsable(False)> Protected Property Employee() As Employee
        Get
            Return m_Employee
        End Get
        Set(ByVal Value As Employee)
            m_Employee = Value
        End Set
    End Property

    <Browsable(False)> Protected Property Succession() As Succession
        Get
            Return m_Succession
        End Get
        Set(ByVal Value As Succession)
            m_Succession = Value
        End Set
    End Property

    ''' <summary>
    ''' Public so a host can read the last validation result; any value written here is replaced by
    ''' the next ValidateLocation, ValidateDepartment, ValidateEmployee or ValidateSuccession call.
    ''' </summary>
    <Browsable(False)> Public Property IsValid() As Boolean
        Get
            Return m_IsValid
        End Get
        Set(ByVal Value As Boolean)
            m_IsValid = Value
        End Set
    End Property

    <Browsable(False)> Protected Property Filter() As String
        Get
            Return m_Filter
        End Get
        Set(ByVal Value As String)
            m_Filter = Value
        End Set
    End Property

    ''' <summary>
    ''' Whatever text this holds is appended, after a line break, to the exception thrown when a
    ''' validation is cancelled, and Save shows it in a message box.
    ''' </summary>
    <Browsable(False)> Protected Property Errors() As String
        Get
            Return m_Errors
        End Get
        Set(ByVal Value As String)
            m_Errors = Value
        End Set
    End Property

    Public Overridable Sub InitializeView()

    End Sub

    ''' <summary>
    ''' Replaces the current record by reference, pushes it to each editor in list order, then
    ''' raises LocationChanged with the caller's sender, which is Nothing when navigation made the
    ''' change.
    ''' </summary>
    Private Sub ChangeLocation(ByVal sender As Object, ByVal e As LocationEventArgs)
        m_Location = e.Location

        ' Notify editor controls
        Dim editor As IEditorControl
        For Each editor In m_Editors
            ' An editor that throws while binding is skipped silently, so the remaining editors
            ' are still bound and the event still fires.
            Try
                editor.Databind(m_Location)
            Catch ex As Exception
            End Try
        Next

        ' Notify forms, users...
        RaiseEvent LocationChanged(sender, e)
    End Sub

    ''' <summary>
    ''' These three only replace the stored record; unlike ChangeLocation they neither rebind
    ''' editors nor raise an event.
    ''' </summary>
    Private Sub ChangeDepartment(ByVal sender As Object, ByVal e As DepartmentEventArgs)
        m_Department = e.Department
    End Sub
    Private Sub ChangeEmployee(ByVal sender As Object, ByVal e As EmployeeEventArgs)
        m_Employee = e.Employee
    End Sub
    Private Sub ChangeSuccession(ByVal sender As Object, ByVal e As SuccessionEventArgs)
        m_Succession = e.Succession
    End Sub
    ''' <summary>
    ''' Stores the filter text as given, including Nothing or an empty string, and passes the same
    ''' sender and arguments on through FilterChanged.
    ''' </summary>
    Private Sub ChangeFilter(ByVal sender As Object, ByVal e As FilterEventArgs)
        m_Filter = e.Filter

        ' Notify forms, users...
        RaiseEvent FilterChanged(sender, e)
    End Sub

    Public Overrides Sub NotifyChange(ByVal sender As Object, ByVal e As ChangeEventArgs)
        ' Dispatch compares exact runtime types, so a class derived from LocationEventArgs or
        ' FilterEventArgs matches neither branch, and any other argument type, such as
        ' DepartmentEventArgs, is ignored.
        If e.ObjectEventArgs.GetType Is GetType(LocationEventArgs) Then
            ChangeLocation(sender, DirectCast(e.ObjectEventArgs, LocationEventArgs))
        ElseIf e.ObjectEventArgs.GetType Is GetType(FilterEventArgs) Then
            ChangeFilter(sender, DirectCast(e.ObjectEventArgs, FilterEventArgs))
        End If

    End Sub

    Public Overrides Sub Delete()
        ' With no current record, nothing is asked or deleted.
        If Location Is Nothing Then Return
        If ConfirmDelete() = DialogResult.Yes Then
            Dim facade As New LocationFacade
            facade.DeleteLocation(Location.LocationID)
            ' m_Location still holds the deleted record, so its ID serves as the lower bound and
            ' the view moves to the next higher LocationID, or to a blank Location when none is
            ' left.
            MoveToNext()
        End If
    End Sub

    Private Function ConfirmDelete() As DialogResult
        Dim message As String = _
            "You are about to delete this location from the database.  " & Environment.NewLine & _
            "Are you sure that you want to do this?"
        Return MessageBox.Show(message, "Delete", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation)
    End Function

    Public Overrides Sub MoveToNext()
        Dim facade As New LocationFacade
        Dim data As Location
        ' With a current ID of 5 the text is the ID column name followed by >5; Location must not
        ' be Nothing, since its ID is read before the Try.
        Dim criteria As String = Columns.Location.LocationIDColumn & ">" & Location.LocationID.ToString()

        data = Nothing
        Try
            ' An empty result throws on index 0 and lands in the first Catch, leaving data as
            ' Nothing, so a blank Location is shown; a facade error is shown instead. Element 0 is
            ' whatever row the facade lists first.
            data = facade.GetLocationListWhere(criteria)(0)
        Catch ex As ArgumentOutOfRangeException
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Show Location", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End Try

        If data Is Nothing Then
            data = New Location
        End If
        ChangeLocation(Nothing, New LocationEventArgs(data))
    End Sub

    Public Overrides Sub MoveToPrevious()
        Dim facade As New LocationFacade
        Dim data As Location
        ' The DESC ordering makes element 0 the nearest lower ID: from ID 5 with rows 2, 4 and 7,
        ' the rows returned are 4 then 2, and 4 is shown.
        Dim criteria As String = Columns.Location.LocationIDColumn & "<" & Location.LocationID.ToString() & " ORDER BY " & Columns.Location.LocationIDColumn & " DESC"

        data = Nothing
        Try
            ' Unlike MoveToNext, every exception here is swallowed, facade errors included, so any
            ' failure shows a blank Location instead of a message.
            data = facade.GetLocationListWhere(criteria)(0)
        Catch ex As Exception
        End Try

        If data Is Nothing Then
            data = New Location
        End If
        ChangeLocation(Nothing, New LocationEventArgs(data))
    End Sub

    ''' <summary>
    ''' Every error gets a message box here, so no exception leaves Save
    ''' for the caller.
    ''' </summary>
    Public Overrides Sub Save()
        Try
            SaveLocation()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Show Location", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub SaveLocation()
        ' A Nothing location skips the whole save, including department, employee and succession.
        If m_Location Is Nothing Then Return

        ValidateLocation()
        If m_IsValid = False Then
            Throw New Exception("An error occured while attempting to save information!" & _
                Environment.NewLine & Me.m_Errors)
        End If

        Dim facade As New LocationFacade
        ' An ID above zero marks an existing row; zero or a negative ID inserts and stores the
        ' returned key, so a second Save of the same object updates it.
        If m_Location.LocationID > 0 Then
            facade.UpdateLocation(m_Location)
        Else
            m_Location.LocationID = facade.InsertLocation(m_Location)
        End If

        ' Dependents are written only after the location; if one fails validation or its facade
        ' throws, the location and any earlier dependent are already written when the exception
        ' reaches Save.
        SaveDepartment()
        SaveEmployee()
        SaveSuccession()
    End Sub

    Private Sub SaveDepartment()
        If m_Department Is Nothing Then Return

        ValidateDepartment()
        If m_IsValid = False Then
            Throw New Exception("An error occured while attempting to save information!" & _
                Environment.NewLine & Me.m_Errors)
        End If

        Dim facade As New DepartmentFacade
        If m_Department.DepartmentID > 0 Then
            facade.UpdateDepartment(m_Department)
        Else
            m_Department.DepartmentID = facade.InsertDepartment(m_Department)
        End If
    End Sub

    Private Sub SaveEmployee()
        If m_Employee Is Nothing Then Return

        ValidateEmployee()
        If m_IsValid = False Then
            Throw New Exception("An error occured while attempting to save information!" & _
                Environment.NewLine & Me.m_Errors)
        End If

        Dim facade As New EmployeeFacade
        If m_Employee.EmployeeID > 0 Then
            facade.UpdateEmployee(m_Employee)
        Else
            m_Employee.EmployeeID = facade.InsertEmployee(m_Employee)
        End If
    End Sub

    Private Sub SaveSuccession()
        If m_Succession Is Nothing Then Return

        ValidateSuccession()
        If m_IsValid = False Then
            Throw New Exception("An error occured while attempting to save information!" & _
                Environment.NewLine & Me.m_Errors)
        End If

        Dim facade As New SuccessionFacade
        If m_Succession.SuccessionID > 0 Then
            facade.UpdateSuccession(m_Succession)
        Else
            m_Succession.SuccessionID = facade.InsertSuccession(m_Succession)
        End If
    End Sub

    ''' <summary>
    ''' Handlers reject by setting Cancel. A cancel returns with m_IsValid False, which only
    ''' an uncancelled event sets to True.
    ''' </summary>
    Private Sub ValidateLocation()
        Dim e As New CancelEventArgs(False)
        RaiseEvent LocationValidating(Me, e)
        ' The reset comes after the event is raised, so an IsValid value a handler sets is
        ' discarded; with no handlers attached, Cancel stays False and the location counts as
        ' valid.
        m_IsValid = False
        If e.Cancel Then Return
        m_IsValid = True

    End Sub

    Private Sub ValidateDepartment()
        Dim e As New CancelEventArgs(False)
        RaiseEvent DepartmentValidating(Me, e)
        m_IsValid = False
        If e.Cancel Then Return
        m_IsValid = True

    End Sub

    Private Sub ValidateEmployee()
        Dim e As New CancelEventArgs(False)
        RaiseEvent EmployeeValidating(Me, e)
        m_IsValid = False
        If e.Cancel Then Return
        m_IsValid = True

    End Sub

    Private Sub ValidateSuccession()
        Dim e As New CancelEventArgs(False)
        RaiseEvent SuccessionValidating(Me, e)
        m_IsValid = False
        If e.Cancel Then Return
        m_IsValid = True

    End Sub

    Private m_Editors As List(Of IEditorControl)
    Private m_Location As Location = Nothing
    Private m_Department As Department = Nothing
    Private m_Employee As Employee = Nothing
    Private m_Succession As Succession = Nothing
    Private m_IsValid As Boolean
    Private m_Errors As String
    Private m_Filter As String

    Protected Event LocationChanged As LocationEventHandler
    Protected Event FilterChanged As EventHandler(Of FilterEventArgs)
    Protected Event LocationValidating As EventHandler(Of CancelEventArgs)
    Protected Event DepartmentValidating As EventHandler(Of CancelEventArgs)
    Protected Event EmployeeValidating As EventHandler(Of CancelEventArgs)
    Protected Event SuccessionValidating As EventHandler(Of CancelEventArgs)
End Class
