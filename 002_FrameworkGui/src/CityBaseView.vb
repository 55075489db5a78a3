' Provides a Windows Forms base view that holds one current City plus an optional Company and
' Employee, keeps editor controls bound to the current City, and lets derived views hook in
' through protected events. NotifyChange routes City and filter arguments to private handlers that
' update state and re-raise events. Navigation asks the CityFacade for a neighbouring ID and makes
' the result the current City, rebinding every editor. Save validates and writes the City, then
' the Company, then the Employee, and each step reads the shared m_IsValid flag that its Validate
' step set just before.
Imports System.Data.SqlClient
Imports Common
Imports Common.Business
Imports Framework.Collections


Public Class CityBaseView

    Inherits BaseView

    ''' <summary>
    ''' Every editor here receives the current City through Databind whenever it changes; derived
    ''' views fill the list through the Editors property.
    ''' </summary>
    Private m_Editors As List(Of IEditorControl)
    ''' <summary>
    ''' Set to a new City in the constructor, so navigation and Save have an object and an ID to
    ''' read before any record is loaded.
    ''' </summary>
    Private m_City As City = Nothing
    ''' <summary>
    ''' Stays Nothing until the Company property or ChangeCompany sets it; while it is Nothing,
    ''' SaveCompany does nothing.
    ''' </summary>
    Private m_Company As Company = Nothing
    ''' <summary>
    ''' Stays Nothing until the Employee property or ChangeEmployee sets it; while it is Nothing,
    ''' SaveEmployee does nothing.
    ''' </summary>
    Private m_Employee As Employee = Nothing
    ''' <summary>
    ''' Shared by every Validate step in this class. Those steps set it to False when a handler
    ''' cancels and to True otherwise.
    ''' </summary>
    Private m_IsValid As Boolean
    ''' <summary>
    ''' Appended to the exception message whenever a validation step fails; in this class it is
    ''' written only through the Errors property and never cleared.
    ''' </summary>
    Private m_Errors As String
    ''' <summary>
    ''' Holds the text of the last FilterEventArgs received through NotifyChange.
    ''' </summary>
    Private m_Filter As String

    'For Collection
    Protected Event CityChanged As CityEventHandler
    ''' <summary>
    ''' Raised after m_Filter is updated, with the sender passed to NotifyChange.
    ''' </summary>
    Protected Event FilterChanged As EventHandler(Of FilterEventArgs)

    'For Object
    Protected Event CityValidating As EventHandler(Of System.ComponentModel.CancelEventArgs)
    ''' <summary>
    ''' Handlers reject a save by setting Cancel on the arguments.
    ''' </summary>
    Protected Event CompanyValidating As EventHandler(Of System.ComponentModel.CancelEventArgs)
    Protected Event EmployeeValidating As EventHandler(Of System.ComponentModel.CancelEventArgs)

    Public Delegate Sub TaskDelegate()

    Public Sub New()
        MyBase.new()
        m_City = New City
        m_Editors = New List(Of IEditorControl)
        ' Both fields are assigned before InitializeClass runs, so they are not Nothing during it.
        InitializeClass()
    End Sub

    <ComponentModel.Browsable(False)> _
    Protected ReadOnly Property Editors() As List(Of IEditorControl)
        Get
            Return m_Editors
        End Get
    End Property

    <ComponentModel.Browsable(False)> _
    Protected Property City() As City
        Get
            Return m_City
        End Get
        Set(ByVal Value As City)
            m_City = Value
        End Set
    End Property

    <ComponentModel.Browsable(False)> _
    Protected Property Company() As Company
        Get
            Return m_Company
        End Get
        Set(ByVal Value As Company)
            m_Company = Value
        End Set
    End Property

    <ComponentModel.Browsable(False)> _
    Protected Property Employee() As Employee
        Get
            Return m_Employee
        End Get
        Set(ByVal Value As Employee)
            m_Employee = Value
        End Set
    End Property

    <ComponentModel.Browsable(False)> _
    Public Property IsValid() As Boolean
        Get
            Return m_IsValid
        End Get
        Set(ByVal Value As Boolean)
            m_IsValid = Value
        End Set
    End Property

    <ComponentModel.Browsable(False)> _
    Protected Property Filter() As String
        Get
            Return m_Filter
        End Get
        Set(ByVal Value As String)
            m_Filter = Value
        End Set
    End Property

    <ComponentModel.Browsable(False)> _
    Protected Property Errors() As String
        Get
            Return m_Errors
        End Get
        Set(ByVal Value As String)
            m_Errors = Value
        End Set
    End Property

    '-----------------------------------------------------------------------------------------------
    'The following methods are meant to be overridden in the Concrete (Inherited) classes.
    'Put logic code in the overriding methods in the CONCRETE BUSINESS OBJECT!!
    Public Overridable Sub InitializeView()

    End Sub
    '-----------------------------------------------------------------------------------------------

    Private Sub ChangeCity(ByVal sender As Object, ByVal e As CityEventArgs)

        ' Stored first so that the editors and the CityChanged handlers all see the same current
        ' object.
        m_City = e.City

        For Each editor As IEditorControl In m_Editors
            ' An exception from one editor is swallowed, so the remaining editors are still bound
            ' and CityChanged is still raised.
            Try
                editor.Databind(m_City)

            Catch ex As Exception

            End Try
        Next

        ' Raised with the original sender, or with Nothing when navigation caused the change.
        RaiseEvent CityChanged(sender, e)

    End Sub

    Private Sub ChangeCompany(ByVal sender As Object, ByVal e As CompanyEventArgs)
        m_Company = e.Company
    End Sub

    Private Sub ChangeEmployee(ByVal sender As Object, ByVal e As EmployeeEventArgs)
        m_Employee = e.Employee
    End Sub

    Private Sub ChangeFilter(ByVal sender As Object, ByVal e As FilterEventArgs)
        m_Filter = CStr(e.Filter)
        RaiseEvent FilterChanged(sender, e)
    End Sub

    Public Overrides Sub NotifyChange(ByVal sender As Object, ByVal e As ChangeEventArgs)

        ' Dispatch compares exact runtime types, so a class derived from CityEventArgs or
        ' FilterEventArgs is not matched; any other argument type is ignored.
        If (e.ObjectEventArgs.GetType Is GetType(CityEventArgs)) Then
            ChangeCity(sender, CType(e.ObjectEventArgs, CityEventArgs))

        ElseIf (e.ObjectEventArgs.GetType Is GetType(FilterEventArgs)) Then
            ChangeFilter(sender, CType(e.ObjectEventArgs, FilterEventArgs))

        End If

    End Sub

    Public Overrides Sub Delete()
        If (City Is Nothing) Then
            Exit Sub
        End If

        Dim result As DialogResult = ConfirmDelete()

        ' Any answer other than Yes leaves the record untouched.
        If (result = Windows.Forms.DialogResult.Yes) Then
            Dim cc As New Database.CityFacade
            cc.DeleteCity(City.CityID)
            ' City still holds the deleted ID, so the record after it becomes current, or a new
            ' empty City if there is none.
            MoveToNext()
        End If

    End Sub

    Private Function ConfirmDelete() As DialogResult

        Dim message As String = "You are about to delete this city from the database.  " + Environment.NewLine + "Are you sure that you want to do this?"
        Return MessageBox.Show(message, "Delete", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation)

    End Function

    Public Overrides Sub MoveToNext()

        Dim cd As New Database.CityFacade
        Dim foundCity As City

        ' Example: with current ID 5 the criteria is the ID column name followed by >5, and the
        ' first item of the returned list becomes current.
        Dim criteria As String = Database.Columns.City.CityIDColumn + ">" + City.CityID.ToString
        foundCity = Nothing

        Try
            ' Indexing an empty result raises ArgumentOutOfRangeException, which is treated as
            ' there being no next record.
            foundCity = cd.GetCityListWhere(criteria)(0)

        Catch ex As ArgumentOutOfRangeException
            'the City may not exist
        Catch ex As Exception
            ' Any other failure is shown, and navigation stops with the current City and the
            ' editors unchanged.
            MessageBox.Show(ex.Message, "Show City", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End Try

        'Create a new instance if necessary
        If (foundCity Is Nothing) Then
            foundCity = New City
        End If

        ' Goes through the same path as an outside notification, so the editors are rebound and
        ' CityChanged is raised.
        ChangeCity(Nothing, New CityEventArgs(foundCity))

    End Sub

    Public Overrides Sub MoveToPrevious()

        Dim cd As New Database.CityFacade
        Dim foundCity As City

        ' Descending order puts the nearest lower ID first; for current ID 5 with IDs 2 and 4
        ' stored, 4 is the item taken.
        Dim criteria As String = Database.Columns.City.CityIDColumn + "<" + City.CityID.ToString & " ORDER BY " & Database.Columns.City.CityIDColumn & " DESC"
        foundCity = Nothing

        Try
            ' Unlike MoveToNext, every exception here is swallowed and leads to a new empty City.
            foundCity = cd.GetCityListWhere(criteria)(0)

        Catch ex As Exception
            'the City may not exist
        End Try

        'Create a new instance if necessary
        If (foundCity Is Nothing) Then
            foundCity = New City
        End If

        ChangeCity(Nothing, New CityEventArgs(foundCity))

    End Sub

    Public Overrides Sub Save()

        Try
            ' Every error is shown here, including the plain Exception the validation failures
            ' in the Save steps throw, so none reaches the caller.
            SaveCity()

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Show City", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    Private Sub SaveCity()

        ' With no current City, nothing is saved, including the Company and the Employee.
        If m_City Is Nothing Then Exit Sub

        ValidateCity()

        'Exit if not valid
        If Not m_IsValid Then
            Throw New Exception("An error occured while attempting to save information!" + Environment.NewLine + m_Errors)
        End If

        Dim cc As New Database.CityFacade()

        ' A positive ID means the row exists and is updated; otherwise the row is inserted and the
        ' returned ID is stored, so a second Save of the same object updates instead of inserting
        ' again.
        If (m_City.CityID > 0) Then
            cc.UpdateCity(m_City)
        Else
            m_City.CityID = cc.InsertCity(m_City)
        End If

        ' Company and Employee are written only after the City write succeeded, and in this order;
        ' if Company validation throws, the Employee is not saved, while the City is already
        ' written.
        SaveCompany()
        SaveEmployee()

    End Sub

    Private Sub SaveCompany()

        If m_Company Is Nothing Then Exit Sub

        ValidateCompany()

        'Exit if not valid
        If Not m_IsValid Then
            Throw New Exception("An error occured while attempting to save information!" + Environment.NewLine + m_Errors)
        End If

        Dim cc As New Database.CompanyFacade()

        ' Same insert-or-update rule as for the City, keyed on CompanyID.
        If (m_Company.CompanyID > 0) Then
            cc.UpdateCompany(m_Company)
        Else
            m_Company.CompanyID = cc.InsertCompany(m_Company)
        End If

    End Sub

    Private Sub SaveEmployee()

        If m_Employee Is Nothing Then Exit Sub

        ValidateEmployee()

        'Exit if not valid
        If Not m_IsValid Then
            Throw New Exception("An error occured while attempting to save information!" + Environment.NewLine + m_Errors)
        End If

        Dim cc As New Database.EmployeeFacade()

        ' Same insert-or-update rule, keyed on EmployeeID.
        If (m_Employee.EmployeeID > 0) Then
            cc.UpdateEmployee(m_Employee)
        Else
            m_Employee.EmployeeID = cc.InsertEmployee(m_Employee)
        End If

    End Sub

    Private Sub ValidateCity()

        ' Cancel starts False, so with no handler attached the step passes.
        Dim e As New System.ComponentModel.CancelEventArgs(False)
        RaiseEvent CityValidating(Me, e)
        ' When a handler sets Cancel, m_IsValid stays False and the save stops.
        m_IsValid = False
        If e.Cancel Then Exit Sub

        m_IsValid = True

    End Sub

    Private Sub ValidateCompany()

        Dim e As New System.ComponentModel.CancelEventArgs(False)
        RaiseEvent CompanyValidating(Me, e)
        ' A cancelling CompanyValidating handler leaves m_IsValid False, and SaveCompany throws
        ' before the Employee step.
        m_IsValid = False
        If e.Cancel Then Exit Sub

        m_IsValid = True

    End Sub

    Private Sub ValidateEmployee()

        Dim e As New System.ComponentModel.CancelEventArgs(False)
        RaiseEvent EmployeeValidating(Me, e)
        ' A cancelling EmployeeValidating handler leaves m_IsValid False, and SaveEmployee throws
        ' after City and Company were written.
        m_IsValid = False
        If e.Cancel Then Exit Sub

        m_IsValid = True

    End Sub

End Class
